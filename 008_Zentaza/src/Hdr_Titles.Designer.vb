<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Hdr_Titles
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
    Me.ListBox1 = New System.Windows.Forms.ListBox()
    Me.Lbl_Title = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.MAR_MOR_Title = New System.Windows.Forms.TextBox()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.ListBox2 = New System.Windows.Forms.ListBox()
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.ListBox3 = New System.Windows.Forms.ListBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.POS_Title = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.MVR_Serial_Title = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.RxList_Profile_Title = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Serial_List_Title = New System.Windows.Forms.TextBox()
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.SuspendLayout()
    '
    'OK_Button
    '
    Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.OK_Button.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.OK_Button.Location = New System.Drawing.Point(348, 480)
    Me.OK_Button.Name = "OK_Button"
    Me.OK_Button.Size = New System.Drawing.Size(67, 23)
    Me.OK_Button.TabIndex = 50
    Me.OK_Button.TabStop = False
    Me.OK_Button.Text = "OK"
    Me.OK_Button.UseVisualStyleBackColor = False
    '
    'ListBox1
    '
    Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ListBox1.FormattingEnabled = True
    Me.ListBox1.ItemHeight = 15
    Me.ListBox1.Location = New System.Drawing.Point(6, 6)
    Me.ListBox1.Name = "ListBox1"
    Me.ListBox1.Size = New System.Drawing.Size(225, 454)
    Me.ListBox1.TabIndex = 1
    '
    'Lbl_Title
    '
    Me.Lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Lbl_Title.Location = New System.Drawing.Point(297, 55)
    Me.Lbl_Title.Name = "Lbl_Title"
    Me.Lbl_Title.Size = New System.Drawing.Size(190, 21)
    Me.Lbl_Title.TabIndex = 2
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(295, 36)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(90, 16)
    Me.Label1.TabIndex = 3
    Me.Label1.Text = "Label Title :"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(295, 96)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(131, 16)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "MAR / MOR Title :"
    '
    'MAR_MOR_Title
    '
    Me.MAR_MOR_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MAR_MOR_Title.Location = New System.Drawing.Point(297, 116)
    Me.MAR_MOR_Title.Name = "MAR_MOR_Title"
    Me.MAR_MOR_Title.Size = New System.Drawing.Size(190, 21)
    Me.MAR_MOR_Title.TabIndex = 4
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TabControl1.Location = New System.Drawing.Point(12, 11)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(248, 492)
    Me.TabControl1.TabIndex = 7
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.ListBox1)
    Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TabPage1.Location = New System.Drawing.Point(4, 25)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(240, 463)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Med Fields"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.ListBox2)
    Me.TabPage2.Location = New System.Drawing.Point(4, 25)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(240, 463)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Patient Fields"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'ListBox2
    '
    Me.ListBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ListBox2.FormattingEnabled = True
    Me.ListBox2.ItemHeight = 15
    Me.ListBox2.Location = New System.Drawing.Point(6, 6)
    Me.ListBox2.Name = "ListBox2"
    Me.ListBox2.Size = New System.Drawing.Size(228, 454)
    Me.ListBox2.TabIndex = 2
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.ListBox3)
    Me.TabPage3.Location = New System.Drawing.Point(4, 25)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage3.Size = New System.Drawing.Size(240, 463)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "Other"
    Me.TabPage3.UseVisualStyleBackColor = True
    '
    'ListBox3
    '
    Me.ListBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ListBox3.FormattingEnabled = True
    Me.ListBox3.ItemHeight = 15
    Me.ListBox3.Location = New System.Drawing.Point(8, 4)
    Me.ListBox3.Name = "ListBox3"
    Me.ListBox3.Size = New System.Drawing.Size(225, 454)
    Me.ListBox3.TabIndex = 2
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(295, 156)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(165, 16)
    Me.Label3.TabIndex = 9
    Me.Label3.Text = "POS + CheckList Title :"
    '
    'POS_Title
    '
    Me.POS_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.POS_Title.Location = New System.Drawing.Point(297, 176)
    Me.POS_Title.Name = "POS_Title"
    Me.POS_Title.Size = New System.Drawing.Size(190, 21)
    Me.POS_Title.TabIndex = 8
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(295, 216)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(130, 16)
    Me.Label4.TabIndex = 11
    Me.Label4.Text = "MVR / MDC Title :"
    '
    'MVR_Serial_Title
    '
    Me.MVR_Serial_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MVR_Serial_Title.Location = New System.Drawing.Point(297, 236)
    Me.MVR_Serial_Title.Name = "MVR_Serial_Title"
    Me.MVR_Serial_Title.Size = New System.Drawing.Size(190, 21)
    Me.MVR_Serial_Title.TabIndex = 10
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(295, 276)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(151, 16)
    Me.Label5.TabIndex = 13
    Me.Label5.Text = "RxList / Profile Title :"
    '
    'RxList_Profile_Title
    '
    Me.RxList_Profile_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RxList_Profile_Title.Location = New System.Drawing.Point(297, 296)
    Me.RxList_Profile_Title.Name = "RxList_Profile_Title"
    Me.RxList_Profile_Title.Size = New System.Drawing.Size(190, 21)
    Me.RxList_Profile_Title.TabIndex = 12
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(295, 336)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(120, 16)
    Me.Label6.TabIndex = 15
    Me.Label6.Text = "Serial List Title :"
    '
    'Serial_List_Title
    '
    Me.Serial_List_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Serial_List_Title.Location = New System.Drawing.Point(297, 356)
    Me.Serial_List_Title.Name = "Serial_List_Title"
    Me.Serial_List_Title.Size = New System.Drawing.Size(190, 21)
    Me.Serial_List_Title.TabIndex = 14
    '
    'Hdr_Titles
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(213, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(515, 515)
    Me.ControlBox = False
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Serial_List_Title)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.RxList_Profile_Title)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.MVR_Serial_Title)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.POS_Title)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.MAR_MOR_Title)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Lbl_Title)
    Me.Controls.Add(Me.OK_Button)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Hdr_Titles"
    Me.ShowIcon = True
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Header Titles"
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.TabPage2.ResumeLayout(False)
    Me.TabPage3.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents OK_Button As System.Windows.Forms.Button
  Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
  Friend WithEvents Lbl_Title As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents MAR_MOR_Title As System.Windows.Forms.TextBox
  Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents RxList_Profile_Title As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents MVR_Serial_Title As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents POS_Title As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Serial_List_Title As System.Windows.Forms.TextBox
  Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
  Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
End Class
