<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Photo_Display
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Photo_Display))
        Me.Photo1_Lbl = New System.Windows.Forms.Label()
        Me.Cancel_Btn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Date_Range = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Drug_Instr = New System.Windows.Forms.Label()
        Me.Drug_Desc = New System.Windows.Forms.Label()
        Me.Drug_Name = New System.Windows.Forms.Label()
        Me.Pill_Image = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_Photo2 = New System.Windows.Forms.Label()
        Me.Del_Photo1 = New System.Windows.Forms.Button()
        Me.Del_photo2 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Prev_Btn = New System.Windows.Forms.Button()
        Me.Next_Btn = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Photo1_Res_PB = New System.Windows.Forms.PictureBox()
        Me.Photo2_res_PB = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Pill_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Photo1_Res_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Photo2_res_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Photo1_Lbl
        '
        Me.Photo1_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Photo1_Lbl.AutoSize = True
        Me.Photo1_Lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Photo1_Lbl.Location = New System.Drawing.Point(38, 481)
        Me.Photo1_Lbl.Name = "Photo1_Lbl"
        Me.Photo1_Lbl.Size = New System.Drawing.Size(207, 20)
        Me.Photo1_Lbl.TabIndex = 7
        Me.Photo1_Lbl.Text = "Photo #1 - In Sliding tray"
        '
        'Cancel_Btn
        '
        Me.Cancel_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Btn.Location = New System.Drawing.Point(305, 524)
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.Size = New System.Drawing.Size(101, 31)
        Me.Cancel_Btn.TabIndex = 9
        Me.Cancel_Btn.Text = "Close"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Date_Range)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Drug_Instr)
        Me.GroupBox1.Controls.Add(Me.Drug_Desc)
        Me.GroupBox1.Controls.Add(Me.Drug_Name)
        Me.GroupBox1.Controls.Add(Me.Pill_Image)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(710, 142)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'Date_Range
        '
        Me.Date_Range.AutoSize = True
        Me.Date_Range.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Date_Range.Location = New System.Drawing.Point(105, 16)
        Me.Date_Range.Name = "Date_Range"
        Me.Date_Range.Size = New System.Drawing.Size(80, 16)
        Me.Date_Range.TabIndex = 150
        Me.Date_Range.Text = "Instructions :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 16)
        Me.Label6.TabIndex = 149
        Me.Label6.Text = "Date Range :"
        '
        'Drug_Instr
        '
        Me.Drug_Instr.AutoSize = True
        Me.Drug_Instr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drug_Instr.Location = New System.Drawing.Point(105, 101)
        Me.Drug_Instr.MaximumSize = New System.Drawing.Size(420, 0)
        Me.Drug_Instr.MinimumSize = New System.Drawing.Size(420, 0)
        Me.Drug_Instr.Name = "Drug_Instr"
        Me.Drug_Instr.Size = New System.Drawing.Size(420, 16)
        Me.Drug_Instr.TabIndex = 148
        Me.Drug_Instr.Text = "Instructions :"
        '
        'Drug_Desc
        '
        Me.Drug_Desc.AutoSize = True
        Me.Drug_Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drug_Desc.Location = New System.Drawing.Point(104, 72)
        Me.Drug_Desc.Name = "Drug_Desc"
        Me.Drug_Desc.Size = New System.Drawing.Size(82, 16)
        Me.Drug_Desc.TabIndex = 147
        Me.Drug_Desc.Text = "Description :"
        '
        'Drug_Name
        '
        Me.Drug_Name.AutoSize = True
        Me.Drug_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drug_Name.Location = New System.Drawing.Point(104, 43)
        Me.Drug_Name.Name = "Drug_Name"
        Me.Drug_Name.Size = New System.Drawing.Size(83, 16)
        Me.Drug_Name.TabIndex = 146
        Me.Drug_Name.Text = "Drug Name :"
        '
        'Pill_Image
        '
        Me.Pill_Image.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Pill_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pill_Image.Location = New System.Drawing.Point(548, 16)
        Me.Pill_Image.Name = "Pill_Image"
        Me.Pill_Image.Size = New System.Drawing.Size(151, 96)
        Me.Pill_Image.TabIndex = 145
        Me.Pill_Image.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Instructions :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Description :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Drug Name :"
        '
        'Label_Photo2
        '
        Me.Label_Photo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Photo2.AutoSize = True
        Me.Label_Photo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Photo2.Location = New System.Drawing.Point(428, 481)
        Me.Label_Photo2.Name = "Label_Photo2"
        Me.Label_Photo2.Size = New System.Drawing.Size(213, 20)
        Me.Label_Photo2.TabIndex = 11
        Me.Label_Photo2.Text = "Photo #2 - In Blister Pack"
        '
        'Del_Photo1
        '
        Me.Del_Photo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Del_Photo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Del_Photo1.Location = New System.Drawing.Point(216, 437)
        Me.Del_Photo1.Name = "Del_Photo1"
        Me.Del_Photo1.Size = New System.Drawing.Size(101, 24)
        Me.Del_Photo1.TabIndex = 12
        Me.Del_Photo1.Text = "Delete Photo"
        '
        'Del_photo2
        '
        Me.Del_photo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Del_photo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Del_photo2.Location = New System.Drawing.Point(590, 437)
        Me.Del_photo2.Name = "Del_photo2"
        Me.Del_photo2.Size = New System.Drawing.Size(101, 24)
        Me.Del_photo2.TabIndex = 13
        Me.Del_photo2.Text = "Delete Photo"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(14, 156)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(303, 275)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(379, 156)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(303, 275)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'Prev_Btn
        '
        Me.Prev_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Prev_Btn.BackgroundImage = CType(resources.GetObject("Prev_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Prev_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Prev_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Prev_Btn.Location = New System.Drawing.Point(128, 524)
        Me.Prev_Btn.Name = "Prev_Btn"
        Me.Prev_Btn.Size = New System.Drawing.Size(89, 35)
        Me.Prev_Btn.TabIndex = 141
        Me.Prev_Btn.UseVisualStyleBackColor = True
        '
        'Next_Btn
        '
        Me.Next_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Next_Btn.BackgroundImage = CType(resources.GetObject("Next_Btn.BackgroundImage"), System.Drawing.Image)
        Me.Next_Btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Next_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Next_Btn.Location = New System.Drawing.Point(512, 520)
        Me.Next_Btn.Name = "Next_Btn"
        Me.Next_Btn.Size = New System.Drawing.Size(88, 35)
        Me.Next_Btn.TabIndex = 140
        Me.Next_Btn.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Location = New System.Drawing.Point(323, 156)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(277, 275)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 142
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.Location = New System.Drawing.Point(96, 156)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(277, 275)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 143
        Me.PictureBox4.TabStop = False
        '
        'Photo1_Res_PB
        '
        Me.Photo1_Res_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Photo1_Res_PB.Location = New System.Drawing.Point(12, 437)
        Me.Photo1_Res_PB.Name = "Photo1_Res_PB"
        Me.Photo1_Res_PB.Size = New System.Drawing.Size(49, 32)
        Me.Photo1_Res_PB.TabIndex = 144
        Me.Photo1_Res_PB.TabStop = False
        '
        'Photo2_res_PB
        '
        Me.Photo2_res_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Photo2_res_PB.Location = New System.Drawing.Point(379, 437)
        Me.Photo2_res_PB.Name = "Photo2_res_PB"
        Me.Photo2_res_PB.Size = New System.Drawing.Size(47, 32)
        Me.Photo2_res_PB.TabIndex = 145
        Me.Photo2_res_PB.TabStop = False
        '
        'Photo_Display
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 574)
        Me.Controls.Add(Me.Photo2_res_PB)
        Me.Controls.Add(Me.Photo1_Res_PB)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Prev_Btn)
        Me.Controls.Add(Me.Next_Btn)
        Me.Controls.Add(Me.Del_photo2)
        Me.Controls.Add(Me.Del_Photo1)
        Me.Controls.Add(Me.Label_Photo2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Photo1_Lbl)
        Me.Controls.Add(Me.Cancel_Btn)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "Photo_Display"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Photo Display"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Pill_Image, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Photo1_Res_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Photo2_res_PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Photo1_Lbl As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Cancel_Btn As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Pill_Image As PictureBox
    Friend WithEvents Drug_Instr As Label
    Friend WithEvents Drug_Desc As Label
    Friend WithEvents Drug_Name As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label_Photo2 As Label
    Friend WithEvents Del_Photo1 As Button
    Friend WithEvents Del_photo2 As Button
    Friend WithEvents Prev_Btn As Button
    Friend WithEvents Next_Btn As Button
    Friend WithEvents Date_Range As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Photo1_Res_PB As PictureBox
    Friend WithEvents Photo2_res_PB As PictureBox
End Class
