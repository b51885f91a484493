<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Customizer_Loader
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Customizer_Loader))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Config_DB_Icon = New System.Windows.Forms.PictureBox()
        Me.Config_DB_Txt = New System.Windows.Forms.Label()
        Me.Local_Med_Info = New System.Windows.Forms.Label()
        Me.Local_Med_Icon = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Retrieve_Icon = New System.Windows.Forms.PictureBox()
        Me.Select_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filter_Box = New System.Windows.Forms.TextBox()
        Me.filter_Label = New System.Windows.Forms.Label()
        CType(Me.Config_DB_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Local_Med_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Retrieve_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Location = New System.Drawing.Point(157, 594)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Ok !"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Config_DB_Icon
        '
        Me.Config_DB_Icon.ErrorImage = My.Resources.Resources.invalid
        Me.Config_DB_Icon.InitialImage = CType(resources.GetObject("Config_DB_Icon.InitialImage"), System.Drawing.Image)
        Me.Config_DB_Icon.Location = New System.Drawing.Point(12, 493)
        Me.Config_DB_Icon.Name = "Config_DB_Icon"
        Me.Config_DB_Icon.Size = New System.Drawing.Size(34, 28)
        Me.Config_DB_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Config_DB_Icon.TabIndex = 8
        Me.Config_DB_Icon.TabStop = False
        '
        'Config_DB_Txt
        '
        Me.Config_DB_Txt.AutoSize = True
        Me.Config_DB_Txt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Config_DB_Txt.Location = New System.Drawing.Point(59, 499)
        Me.Config_DB_Txt.Name = "Config_DB_Txt"
        Me.Config_DB_Txt.Size = New System.Drawing.Size(256, 19)
        Me.Config_DB_Txt.TabIndex = 10
        Me.Config_DB_Txt.Text = "Validate Configuration DataBase"
        '
        'Local_Med_Info
        '
        Me.Local_Med_Info.AutoSize = True
        Me.Local_Med_Info.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Local_Med_Info.Location = New System.Drawing.Point(58, 548)
        Me.Local_Med_Info.Name = "Local_Med_Info"
        Me.Local_Med_Info.Size = New System.Drawing.Size(261, 19)
        Me.Local_Med_Info.TabIndex = 20
        Me.Local_Med_Info.Text = "Applying Customization in Zentaza"
        '
        'Local_Med_Icon
        '
        Me.Local_Med_Icon.Location = New System.Drawing.Point(12, 542)
        Me.Local_Med_Icon.Name = "Local_Med_Icon"
        Me.Local_Med_Icon.Size = New System.Drawing.Size(33, 28)
        Me.Local_Med_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Local_Med_Icon.TabIndex = 19
        Me.Local_Med_Icon.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(59, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 19)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Retrieve Customization Info"
        '
        'Retrieve_Icon
        '
        Me.Retrieve_Icon.Location = New System.Drawing.Point(12, 16)
        Me.Retrieve_Icon.Name = "Retrieve_Icon"
        Me.Retrieve_Icon.Size = New System.Drawing.Size(34, 28)
        Me.Retrieve_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Retrieve_Icon.TabIndex = 22
        Me.Retrieve_Icon.TabStop = False
        '
        'Select_Button
        '
        Me.Select_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Select_Button.Location = New System.Drawing.Point(455, 263)
        Me.Select_Button.Name = "Select_Button"
        Me.Select_Button.Size = New System.Drawing.Size(75, 27)
        Me.Select_Button.TabIndex = 28
        Me.Select_Button.Text = "Choose"
        Me.Select_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Cancel_Button.Location = New System.Drawing.Point(268, 594)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 29
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeColumns = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.DGV1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV1.Location = New System.Drawing.Point(62, 96)
        Me.DGV1.MultiSelect = False
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.ShowCellErrors = False
        Me.DGV1.ShowCellToolTips = False
        Me.DGV1.ShowEditingIcon = False
        Me.DGV1.ShowRowErrors = False
        Me.DGV1.Size = New System.Drawing.Size(362, 369)
        Me.DGV1.TabIndex = 30
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Filter_Box
        '
        Me.Filter_Box.Location = New System.Drawing.Point(115, 70)
        Me.Filter_Box.Name = "Filter_Box"
        Me.Filter_Box.Size = New System.Drawing.Size(250, 20)
        Me.Filter_Box.TabIndex = 59
        '
        'filter_Label
        '
        Me.filter_Label.AutoSize = True
        Me.filter_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filter_Label.ForeColor = System.Drawing.Color.Black
        Me.filter_Label.Location = New System.Drawing.Point(62, 74)
        Me.filter_Label.Name = "filter_Label"
        Me.filter_Label.Size = New System.Drawing.Size(48, 16)
        Me.filter_Label.TabIndex = 58
        Me.filter_Label.Text = "Filter :"
        '
        'Customizer_Loader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FloralWhite
        Me.ClientSize = New System.Drawing.Size(558, 641)
        Me.Controls.Add(Me.Filter_Box)
        Me.Controls.Add(Me.filter_Label)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Select_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Retrieve_Icon)
        Me.Controls.Add(Me.Local_Med_Info)
        Me.Controls.Add(Me.Local_Med_Icon)
        Me.Controls.Add(Me.Config_DB_Txt)
        Me.Controls.Add(Me.Config_DB_Icon)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(504, 302)
        Me.Name = "Customizer_Loader"
        Me.Text = "Zentaza Customizer"
        CType(Me.Config_DB_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Local_Med_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Retrieve_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Config_DB_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Config_DB_Txt As System.Windows.Forms.Label
    Friend WithEvents Local_Med_Info As System.Windows.Forms.Label
    Friend WithEvents Local_Med_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Retrieve_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Select_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents Filter_Box As System.Windows.Forms.TextBox
    Friend WithEvents filter_Label As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
