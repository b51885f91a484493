<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Print_Suspended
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Print_Suspended))
        Me.FacilityCListBox = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Select_All = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Print = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Include_Comments = New System.Windows.Forms.CheckBox()
        Me.Video_Patient_List = New System.Windows.Forms.PictureBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        CType(Me.Video_Patient_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FacilityCListBox
        '
        Me.FacilityCListBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FacilityCListBox.CheckOnClick = True
        Me.FacilityCListBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FacilityCListBox.FormattingEnabled = True
        Me.FacilityCListBox.Location = New System.Drawing.Point(19, 142)
        Me.FacilityCListBox.Name = "FacilityCListBox"
        Me.FacilityCListBox.Size = New System.Drawing.Size(333, 244)
        Me.FacilityCListBox.TabIndex = 64
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Facilities"
        '
        'Select_All
        '
        Me.Select_All.Location = New System.Drawing.Point(380, 141)
        Me.Select_All.Name = "Select_All"
        Me.Select_All.Size = New System.Drawing.Size(75, 23)
        Me.Select_All.TabIndex = 66
        Me.Select_All.Text = "Select All"
        Me.Select_All.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(380, 183)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 67
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Print
        '
        Me.Print.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Print.Location = New System.Drawing.Point(117, 412)
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(75, 23)
        Me.Print.TabIndex = 68
        Me.Print.Text = "Print !"
        Me.Print.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(241, 412)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 69
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'Include_Comments
        '
        Me.Include_Comments.AutoSize = True
        Me.Include_Comments.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Include_Comments.Location = New System.Drawing.Point(19, 61)
        Me.Include_Comments.Name = "Include_Comments"
        Me.Include_Comments.Size = New System.Drawing.Size(281, 24)
        Me.Include_Comments.TabIndex = 70
        Me.Include_Comments.Text = "Include Patient comments in Report"
        Me.Include_Comments.UseVisualStyleBackColor = True
        '
        'Video_Patient_List
        '
        Me.Video_Patient_List.BackColor = System.Drawing.Color.LightYellow
        Me.Video_Patient_List.BackgroundImage = CType(resources.GetObject("Video_Patient_List.BackgroundImage"), System.Drawing.Image)
        Me.Video_Patient_List.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Video_Patient_List.ErrorImage = Nothing
        Me.Video_Patient_List.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Video_Patient_List.InitialImage = Nothing
        Me.Video_Patient_List.Location = New System.Drawing.Point(449, 3)
        Me.Video_Patient_List.Name = "Video_Patient_List"
        Me.Video_Patient_List.Size = New System.Drawing.Size(30, 29)
        Me.Video_Patient_List.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Patient_List.TabIndex = 108
        Me.Video_Patient_List.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Print only Filtered ( Visible ) list", "Print All Patient List"})
        Me.ComboBox1.Location = New System.Drawing.Point(19, 26)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(281, 24)
        Me.ComboBox1.TabIndex = 109
        '
        'Print_Suspended
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Video_Patient_List)
        Me.Controls.Add(Me.Include_Comments)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Print)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Select_All)
        Me.Controls.Add(Me.FacilityCListBox)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Print_Suspended"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Patient List"
        CType(Me.Video_Patient_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FacilityCListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Select_All As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Print As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Include_Comments As System.Windows.Forms.CheckBox
    Friend WithEvents Video_Patient_List As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox


End Class
