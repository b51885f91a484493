Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rack_Tester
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
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Rack_Row = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Rack_Column = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Drawer_No = New System.Windows.Forms.ComboBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(26, 163)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(99, 23)
        Me.Button9.TabIndex = 72
        Me.Button9.TabStop = False
        Me.Button9.Text = "1 by 1 in Order"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Rack_Row
        '
        Me.Rack_Row.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Rack_Row.FormattingEnabled = True
        Me.Rack_Row.Items.AddRange(New Object() {"-- Selection --", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.Rack_Row.Location = New System.Drawing.Point(136, 22)
        Me.Rack_Row.Name = "Rack_Row"
        Me.Rack_Row.Size = New System.Drawing.Size(113, 21)
        Me.Rack_Row.TabIndex = 73
        Me.Rack_Row.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 16)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Row ( Bottom = 1 )"
        '
        'Rack_Column
        '
        Me.Rack_Column.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Rack_Column.FormattingEnabled = True
        Me.Rack_Column.Items.AddRange(New Object() {"-- Selection --", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.Rack_Column.Location = New System.Drawing.Point(136, 66)
        Me.Rack_Column.Name = "Rack_Column"
        Me.Rack_Column.Size = New System.Drawing.Size(113, 21)
        Me.Rack_Column.TabIndex = 75
        Me.Rack_Column.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Column ( Left = 1 )"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(80, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 69)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "<== Set Cursor in this              field to Move Rack         light using arrows" & _
    ""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(50, 215)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(21, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(23, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 16)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "Drawer No :"
        '
        'Drawer_No
        '
        Me.Drawer_No.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Drawer_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drawer_No.FormattingEnabled = True
        Me.Drawer_No.Location = New System.Drawing.Point(136, 109)
        Me.Drawer_No.Name = "Drawer_No"
        Me.Drawer_No.Size = New System.Drawing.Size(113, 24)
        Me.Drawer_No.TabIndex = 78
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(150, 163)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(99, 23)
        Me.Button8.TabIndex = 77
        Me.Button8.TabStop = False
        Me.Button8.Text = "Clear Device !"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(99, 287)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 23)
        Me.Button1.TabIndex = 80
        Me.Button1.TabStop = False
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Rack_Tester
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(321, 322)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Rack_Row)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Rack_Column)
        Me.Controls.Add(Me.Drawer_No)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Rack_Tester"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.Text = "Rack Tester"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button9 As Button
    Friend WithEvents Rack_Row As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Rack_Column As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button8 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Drawer_No As ComboBox
    Friend WithEvents Button1 As Button
End Class
