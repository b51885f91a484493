<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Abbreviations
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Form_Abbrev = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Search_Term = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Whole_Words = New System.Windows.Forms.CheckBox()
        Me.Not_First_Word = New System.Windows.Forms.CheckBox()
        Me.QM_Non_Contigu = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.QM_Non_Contigu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(654, 227)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(325, 219)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(93, 31)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "OK !"
        '
        'Form_Abbrev
        '
        Me.Form_Abbrev.Location = New System.Drawing.Point(176, 82)
        Me.Form_Abbrev.MaxLength = 25
        Me.Form_Abbrev.Name = "Form_Abbrev"
        Me.Form_Abbrev.Size = New System.Drawing.Size(139, 20)
        Me.Form_Abbrev.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Abbreviation"
        '
        'Search_Term
        '
        Me.Search_Term.Location = New System.Drawing.Point(176, 40)
        Me.Search_Term.Name = "Search_Term"
        Me.Search_Term.Size = New System.Drawing.Size(324, 20)
        Me.Search_Term.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Drug Name or"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Part of Drug Name"
        '
        'Whole_Words
        '
        Me.Whole_Words.AutoSize = True
        Me.Whole_Words.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Whole_Words.Location = New System.Drawing.Point(20, 125)
        Me.Whole_Words.Name = "Whole_Words"
        Me.Whole_Words.Size = New System.Drawing.Size(233, 20)
        Me.Whole_Words.TabIndex = 2
        Me.Whole_Words.Text = "Abbreviate Whole Words only"
        Me.Whole_Words.UseVisualStyleBackColor = True
        '
        'Not_First_Word
        '
        Me.Not_First_Word.AutoSize = True
        Me.Not_First_Word.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Not_First_Word.Location = New System.Drawing.Point(20, 160)
        Me.Not_First_Word.Name = "Not_First_Word"
        Me.Not_First_Word.Size = New System.Drawing.Size(333, 20)
        Me.Not_First_Word.TabIndex = 3
        Me.Not_First_Word.Text = "Abbreviate only if not 1st word of Drug Name"
        Me.Not_First_Word.UseVisualStyleBackColor = True
        '
        'QM_Non_Contigu
        '
        Me.QM_Non_Contigu.BackColor = System.Drawing.Color.LightYellow
        Me.QM_Non_Contigu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QM_Non_Contigu.ErrorImage = Nothing
        Me.QM_Non_Contigu.Image = My.Resources.Resources.info
        Me.QM_Non_Contigu.InitialImage = Nothing
        Me.QM_Non_Contigu.Location = New System.Drawing.Point(299, 129)
        Me.QM_Non_Contigu.Name = "QM_Non_Contigu"
        Me.QM_Non_Contigu.Size = New System.Drawing.Size(16, 16)
        Me.QM_Non_Contigu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.QM_Non_Contigu.TabIndex = 34
        Me.QM_Non_Contigu.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.LightYellow
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.info
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(380, 160)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 35
        Me.PictureBox1.TabStop = False
        '
        'Abbreviations
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(733, 262)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.QM_Non_Contigu)
        Me.Controls.Add(Me.Not_First_Word)
        Me.Controls.Add(Me.Whole_Words)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Form_Abbrev)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Search_Term)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Abbreviations"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Abbreviations"
        CType(Me.QM_Non_Contigu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Form_Abbrev As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Search_Term As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Whole_Words As System.Windows.Forms.CheckBox
    Friend WithEvents Not_First_Word As System.Windows.Forms.CheckBox
    Friend WithEvents QM_Non_Contigu As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
End Class
