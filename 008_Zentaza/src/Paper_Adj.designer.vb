Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Paper_Adj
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Paper_Adj))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Color_32 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.White_32 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Yellow_32 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Orange_32 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Blue_32 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.YB_32 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.YB_28 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.White_28 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Color_28 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Color_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.White_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Yellow_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Orange_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blue_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YB_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YB_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.White_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Color_28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(353, 394)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(680, 400)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.YB_28)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.White_28)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Color_28)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.YB_32)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Blue_32)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Orange_32)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Yellow_32)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.White_32)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label121)
        Me.GroupBox5.Controls.Add(Me.Label119)
        Me.GroupBox5.Controls.Add(Me.PictureBox8)
        Me.GroupBox5.Controls.Add(Me.Color_32)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(742, 370)
        Me.GroupBox5.TabIndex = 108
        Me.GroupBox5.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(349, 269)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(61, 16)
        Me.Label47.TabIndex = 98
        Me.Label47.Text = "Vertical"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(374, 57)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(169, 20)
        Me.Label121.TabIndex = 81
        Me.Label121.Text = " ( 100ths of inches )"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(215, 57)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(153, 20)
        Me.Label119.TabIndex = 80
        Me.Label119.Text = "Vertical alignment"
        '
        'Color_32
        '
        Me.Color_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Color_32.Location = New System.Drawing.Point(187, 98)
        Me.Color_32.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.Color_32.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.Color_32.Name = "Color_32"
        Me.Color_32.Size = New System.Drawing.Size(43, 21)
        Me.Color_32.TabIndex = 26
        Me.Color_32.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.InitialImage = Nothing
        Me.PictureBox8.Location = New System.Drawing.Point(416, 245)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(73, 59)
        Me.PictureBox8.TabIndex = 78
        Me.PictureBox8.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 16)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "32-Cells Color Labels"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 16)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "32-Cells White Labels"
        '
        'White_32
        '
        Me.White_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.White_32.Location = New System.Drawing.Point(187, 136)
        Me.White_32.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.White_32.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.White_32.Name = "White_32"
        Me.White_32.Size = New System.Drawing.Size(43, 21)
        Me.White_32.TabIndex = 100
        Me.White_32.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(143, 16)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "32-Cells Yellow Labels"
        '
        'Yellow_32
        '
        Me.Yellow_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Yellow_32.Location = New System.Drawing.Point(187, 172)
        Me.Yellow_32.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.Yellow_32.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.Yellow_32.Name = "Yellow_32"
        Me.Yellow_32.Size = New System.Drawing.Size(43, 21)
        Me.Yellow_32.TabIndex = 102
        Me.Yellow_32.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 16)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "32-Cells Orange Labels"
        '
        'Orange_32
        '
        Me.Orange_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Orange_32.Location = New System.Drawing.Point(187, 207)
        Me.Orange_32.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.Orange_32.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.Orange_32.Name = "Orange_32"
        Me.Orange_32.Size = New System.Drawing.Size(43, 21)
        Me.Orange_32.TabIndex = 104
        Me.Orange_32.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 245)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 16)
        Me.Label5.TabIndex = 107
        Me.Label5.Text = "32-Cells Blue Labels"
        '
        'Blue_32
        '
        Me.Blue_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Blue_32.Location = New System.Drawing.Point(187, 242)
        Me.Blue_32.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.Blue_32.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.Blue_32.Name = "Blue_32"
        Me.Blue_32.Size = New System.Drawing.Size(43, 21)
        Me.Blue_32.TabIndex = 106
        Me.Blue_32.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 284)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(174, 16)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "32-Cells Yellow/Blue Labels"
        '
        'YB_32
        '
        Me.YB_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YB_32.Location = New System.Drawing.Point(187, 281)
        Me.YB_32.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.YB_32.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.YB_32.Name = "YB_32"
        Me.YB_32.Size = New System.Drawing.Size(43, 21)
        Me.YB_32.TabIndex = 108
        Me.YB_32.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(328, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(174, 16)
        Me.Label7.TabIndex = 121
        Me.Label7.Text = "28-Cells Yellow/Blue Labels"
        '
        'YB_28
        '
        Me.YB_28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YB_28.Location = New System.Drawing.Point(515, 174)
        Me.YB_28.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.YB_28.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.YB_28.Name = "YB_28"
        Me.YB_28.Size = New System.Drawing.Size(43, 21)
        Me.YB_28.TabIndex = 120
        Me.YB_28.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(328, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 16)
        Me.Label11.TabIndex = 113
        Me.Label11.Text = "28-Cells White Labels"
        '
        'White_28
        '
        Me.White_28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.White_28.Location = New System.Drawing.Point(515, 135)
        Me.White_28.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.White_28.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.White_28.Name = "White_28"
        Me.White_28.Size = New System.Drawing.Size(43, 21)
        Me.White_28.TabIndex = 112
        Me.White_28.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(328, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 16)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "28-Cells Color Labels"
        '
        'Color_28
        '
        Me.Color_28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Color_28.Location = New System.Drawing.Point(515, 97)
        Me.Color_28.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.Color_28.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.Color_28.Name = "Color_28"
        Me.Color_28.Size = New System.Drawing.Size(43, 21)
        Me.Color_28.TabIndex = 110
        Me.Color_28.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(6, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(615, 20)
        Me.Label8.TabIndex = 122
        Me.Label8.Text = "*** Additional adjustment for Paper Batches not matching Standard Margins"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(649, 320)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 34)
        Me.Button1.TabIndex = 123
        Me.Button1.Text = "Reset !"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Paper_Adj
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(759, 429)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Paper_Adj"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Specific Paper Adjustments"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Color_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.White_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Yellow_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Orange_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blue_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YB_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YB_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.White_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Color_28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Color_32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents YB_32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Blue_32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Orange_32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Yellow_32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents White_32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents YB_28 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents White_28 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Color_28 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
