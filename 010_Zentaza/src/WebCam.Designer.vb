<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WebCam
   Inherits System.Windows.Forms.Form

   'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()>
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
   <System.Diagnostics.DebuggerStepThrough()>
   Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebCam))
      Me.pView = New System.Windows.Forms.PictureBox()
      Me.Save_Photo_Btn = New System.Windows.Forms.Button()
      Me.Close_Cam = New System.Windows.Forms.Button()
      Me.Open_Cam = New System.Windows.Forms.Button()
      Me.sfdImages = New System.Windows.Forms.SaveFileDialog()
      Me.PictureBox1 = New System.Windows.Forms.PictureBox()
      Me.Take_Picture = New System.Windows.Forms.Button()
      Me.Cancel_Btn = New System.Windows.Forms.Button()
      Me.WebCamLst = New System.Windows.Forms.ComboBox()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.Button1 = New System.Windows.Forms.Button()
      CType(Me.pView, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'pView
      '
      Me.pView.BackColor = System.Drawing.Color.White
      Me.pView.Location = New System.Drawing.Point(18, 118)
      Me.pView.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.pView.Name = "pView"
      Me.pView.Size = New System.Drawing.Size(263, 211)
      Me.pView.TabIndex = 2
      Me.pView.TabStop = False
      '
      'Save_Photo_Btn
      '
      Me.Save_Photo_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.Save_Photo_Btn.Location = New System.Drawing.Point(520, 73)
      Me.Save_Photo_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.Save_Photo_Btn.Name = "Save_Photo_Btn"
      Me.Save_Photo_Btn.Size = New System.Drawing.Size(104, 38)
      Me.Save_Photo_Btn.TabIndex = 7
      Me.Save_Photo_Btn.Text = "Save Image"
      Me.Save_Photo_Btn.UseVisualStyleBackColor = False
      '
      'Close_Cam
      '
      Me.Close_Cam.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.Close_Cam.Location = New System.Drawing.Point(154, 73)
      Me.Close_Cam.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.Close_Cam.Name = "Close_Cam"
      Me.Close_Cam.Size = New System.Drawing.Size(127, 38)
      Me.Close_Cam.TabIndex = 6
      Me.Close_Cam.Text = "Close WebCam"
      Me.Close_Cam.UseVisualStyleBackColor = False
      '
      'Open_Cam
      '
      Me.Open_Cam.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.Open_Cam.Location = New System.Drawing.Point(18, 73)
      Me.Open_Cam.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.Open_Cam.Name = "Open_Cam"
      Me.Open_Cam.Size = New System.Drawing.Size(128, 38)
      Me.Open_Cam.TabIndex = 5
      Me.Open_Cam.Text = "Open WebCam"
      Me.Open_Cam.UseVisualStyleBackColor = False
      '
      'PictureBox1
      '
      Me.PictureBox1.BackColor = System.Drawing.Color.White
      Me.PictureBox1.Location = New System.Drawing.Point(360, 118)
      Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.PictureBox1.Name = "PictureBox1"
      Me.PictureBox1.Size = New System.Drawing.Size(263, 211)
      Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.PictureBox1.TabIndex = 8
      Me.PictureBox1.TabStop = False
      '
      'Take_Picture
      '
      Me.Take_Picture.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.Take_Picture.Location = New System.Drawing.Point(288, 192)
      Me.Take_Picture.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.Take_Picture.Name = "Take_Picture"
      Me.Take_Picture.Size = New System.Drawing.Size(65, 59)
      Me.Take_Picture.TabIndex = 9
      Me.Take_Picture.Text = "Take Picture"
      Me.Take_Picture.UseVisualStyleBackColor = False
      '
      'Cancel_Btn
      '
      Me.Cancel_Btn.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.Cancel_Btn.Location = New System.Drawing.Point(360, 73)
      Me.Cancel_Btn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.Cancel_Btn.Name = "Cancel_Btn"
      Me.Cancel_Btn.Size = New System.Drawing.Size(115, 38)
      Me.Cancel_Btn.TabIndex = 10
      Me.Cancel_Btn.Text = "Cancel Image"
      Me.Cancel_Btn.UseVisualStyleBackColor = False
      '
      'WebCamLst
      '
      Me.WebCamLst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.WebCamLst.FormattingEnabled = True
      Me.WebCamLst.Location = New System.Drawing.Point(99, 24)
      Me.WebCamLst.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.WebCamLst.Name = "WebCamLst"
      Me.WebCamLst.Size = New System.Drawing.Size(524, 26)
      Me.WebCamLst.TabIndex = 11
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Location = New System.Drawing.Point(14, 28)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(79, 18)
      Me.Label1.TabIndex = 12
      Me.Label1.Text = "WebCam :"
      '
      'Button1
      '
      Me.Button1.BackColor = System.Drawing.SystemColors.ButtonHighlight
      Me.Button1.Location = New System.Drawing.Point(264, 358)
      Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
      Me.Button1.Name = "Button1"
      Me.Button1.Size = New System.Drawing.Size(104, 38)
      Me.Button1.TabIndex = 13
      Me.Button1.Text = "Close"
      Me.Button1.UseVisualStyleBackColor = False
      '
      'WebCam
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
      Me.ClientSize = New System.Drawing.Size(639, 409)
      Me.Controls.Add(Me.Button1)
      Me.Controls.Add(Me.Label1)
      Me.Controls.Add(Me.WebCamLst)
      Me.Controls.Add(Me.Cancel_Btn)
      Me.Controls.Add(Me.Take_Picture)
      Me.Controls.Add(Me.PictureBox1)
      Me.Controls.Add(Me.Save_Photo_Btn)
      Me.Controls.Add(Me.Close_Cam)
      Me.Controls.Add(Me.pView)
      Me.Controls.Add(Me.Open_Cam)
      Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "WebCam"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Webcam Capture"
      CType(Me.pView, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub

   Friend WithEvents pView As PictureBox
   Friend WithEvents Close_Cam As Button
   Friend WithEvents Open_Cam As Button
   Friend WithEvents Save_Photo_Btn As Button
   Friend WithEvents sfdImages As SaveFileDialog
   Friend WithEvents PictureBox1 As PictureBox
   Friend WithEvents Take_Picture As Button
   Friend WithEvents Cancel_Btn As Button
   Friend WithEvents WebCamLst As ComboBox
   Friend WithEvents Label1 As Label
   Friend WithEvents Button1 As Button
End Class
