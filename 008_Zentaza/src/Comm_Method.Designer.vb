<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Comm_Method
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Current_Method = New System.Windows.Forms.Label()
        Me.Try_Pagekite = New System.Windows.Forms.Button()
        Me.Try_Ngrok = New System.Windows.Forms.Button()
        Me.Try_Socket = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Set_PageKite = New System.Windows.Forms.Button()
        Me.Set_NGrok = New System.Windows.Forms.Button()
        Me.Set_Socket = New System.Windows.Forms.Button()
        Me.Progress = New System.Windows.Forms.Label()
        Me.Ngrok_Result = New System.Windows.Forms.Label()
        Me.PageKite_Result = New System.Windows.Forms.Label()
        Me.Socket_Result = New System.Windows.Forms.Label()
        Me.Set_NGrok2 = New System.Windows.Forms.Button()
        Me.Try_Ngrok2 = New System.Windows.Forms.Button()
        Me.nGrok2_Result = New System.Windows.Forms.Label()
        Me.Dis_WP = New System.Windows.Forms.CheckBox()
        Me.Dis_WG = New System.Windows.Forms.CheckBox()
        Me.Dis_WG2 = New System.Windows.Forms.CheckBox()
        Me.Dis_Soc = New System.Windows.Forms.CheckBox()
        Me.No_Ping = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(237, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Current Communications Method :"
        '
        'Current_Method
        '
        Me.Current_Method.AutoSize = True
        Me.Current_Method.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Current_Method.ForeColor = System.Drawing.Color.Blue
        Me.Current_Method.Location = New System.Drawing.Point(266, 15)
        Me.Current_Method.Name = "Current_Method"
        Me.Current_Method.Size = New System.Drawing.Size(53, 16)
        Me.Current_Method.TabIndex = 3
        Me.Current_Method.Text = "nGrok "
        '
        'Try_Pagekite
        '
        Me.Try_Pagekite.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Try_Pagekite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Try_Pagekite.Location = New System.Drawing.Point(10, 57)
        Me.Try_Pagekite.Name = "Try_Pagekite"
        Me.Try_Pagekite.Size = New System.Drawing.Size(147, 29)
        Me.Try_Pagekite.TabIndex = 7
        Me.Try_Pagekite.Text = "Try Web PageKite"
        '
        'Try_Ngrok
        '
        Me.Try_Ngrok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Try_Ngrok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Try_Ngrok.Location = New System.Drawing.Point(10, 102)
        Me.Try_Ngrok.Name = "Try_Ngrok"
        Me.Try_Ngrok.Size = New System.Drawing.Size(147, 29)
        Me.Try_Ngrok.TabIndex = 8
        Me.Try_Ngrok.Text = "Try Web NGrok"
        '
        'Try_Socket
        '
        Me.Try_Socket.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Try_Socket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Try_Socket.Location = New System.Drawing.Point(10, 216)
        Me.Try_Socket.Name = "Try_Socket"
        Me.Try_Socket.Size = New System.Drawing.Size(147, 29)
        Me.Try_Socket.TabIndex = 9
        Me.Try_Socket.Text = "Try Socket"
        '
        'Button5
        '
        Me.Button5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(561, 335)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(104, 31)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "Save && Exit "
        '
        'Set_PageKite
        '
        Me.Set_PageKite.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Set_PageKite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Set_PageKite.Location = New System.Drawing.Point(477, 57)
        Me.Set_PageKite.Name = "Set_PageKite"
        Me.Set_PageKite.Size = New System.Drawing.Size(116, 29)
        Me.Set_PageKite.TabIndex = 11
        Me.Set_PageKite.Text = "Set to PageKite"
        '
        'Set_NGrok
        '
        Me.Set_NGrok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Set_NGrok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Set_NGrok.Location = New System.Drawing.Point(477, 102)
        Me.Set_NGrok.Name = "Set_NGrok"
        Me.Set_NGrok.Size = New System.Drawing.Size(116, 29)
        Me.Set_NGrok.TabIndex = 12
        Me.Set_NGrok.Text = "Set to NGrok"
        '
        'Set_Socket
        '
        Me.Set_Socket.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Set_Socket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Set_Socket.Location = New System.Drawing.Point(477, 216)
        Me.Set_Socket.Name = "Set_Socket"
        Me.Set_Socket.Size = New System.Drawing.Size(116, 29)
        Me.Set_Socket.TabIndex = 13
        Me.Set_Socket.Text = "Set to Socket"
        '
        'Progress
        '
        Me.Progress.AutoSize = True
        Me.Progress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Progress.Location = New System.Drawing.Point(12, 273)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(130, 16)
        Me.Progress.TabIndex = 14
        Me.Progress.Text = "Progress Report :"
        '
        'Ngrok_Result
        '
        Me.Ngrok_Result.AutoSize = True
        Me.Ngrok_Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ngrok_Result.Location = New System.Drawing.Point(166, 110)
        Me.Ngrok_Result.Name = "Ngrok_Result"
        Me.Ngrok_Result.Size = New System.Drawing.Size(237, 16)
        Me.Ngrok_Result.TabIndex = 4
        Me.Ngrok_Result.Text = "Current Communications Method :"
        '
        'PageKite_Result
        '
        Me.PageKite_Result.AutoSize = True
        Me.PageKite_Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageKite_Result.Location = New System.Drawing.Point(166, 65)
        Me.PageKite_Result.Name = "PageKite_Result"
        Me.PageKite_Result.Size = New System.Drawing.Size(237, 16)
        Me.PageKite_Result.TabIndex = 5
        Me.PageKite_Result.Text = "Current Communications Method :"
        '
        'Socket_Result
        '
        Me.Socket_Result.AutoSize = True
        Me.Socket_Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Socket_Result.Location = New System.Drawing.Point(166, 224)
        Me.Socket_Result.Name = "Socket_Result"
        Me.Socket_Result.Size = New System.Drawing.Size(237, 16)
        Me.Socket_Result.TabIndex = 6
        Me.Socket_Result.Text = "Current Communications Method :"
        '
        'Set_NGrok2
        '
        Me.Set_NGrok2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Set_NGrok2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Set_NGrok2.Location = New System.Drawing.Point(477, 151)
        Me.Set_NGrok2.Name = "Set_NGrok2"
        Me.Set_NGrok2.Size = New System.Drawing.Size(116, 45)
        Me.Set_NGrok2.TabIndex = 22
        Me.Set_NGrok2.Text = "Set to NGrok Tunnel #2"
        '
        'Try_Ngrok2
        '
        Me.Try_Ngrok2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Try_Ngrok2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Try_Ngrok2.Location = New System.Drawing.Point(10, 151)
        Me.Try_Ngrok2.Name = "Try_Ngrok2"
        Me.Try_Ngrok2.Size = New System.Drawing.Size(147, 45)
        Me.Try_Ngrok2.TabIndex = 19
        Me.Try_Ngrok2.Text = "Try Web NGrok Tunnel #2"
        '
        'nGrok2_Result
        '
        Me.nGrok2_Result.AutoSize = True
        Me.nGrok2_Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nGrok2_Result.Location = New System.Drawing.Point(166, 166)
        Me.nGrok2_Result.Name = "nGrok2_Result"
        Me.nGrok2_Result.Size = New System.Drawing.Size(237, 16)
        Me.nGrok2_Result.TabIndex = 15
        Me.nGrok2_Result.Text = "Current Communications Method :"
        '
        'Dis_WP
        '
        Me.Dis_WP.AutoSize = True
        Me.Dis_WP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dis_WP.Location = New System.Drawing.Point(604, 63)
        Me.Dis_WP.Name = "Dis_WP"
        Me.Dis_WP.Size = New System.Drawing.Size(74, 20)
        Me.Dis_WP.TabIndex = 23
        Me.Dis_WP.Text = "Disable"
        Me.Dis_WP.UseVisualStyleBackColor = True
        '
        'Dis_WG
        '
        Me.Dis_WG.AutoSize = True
        Me.Dis_WG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dis_WG.Location = New System.Drawing.Point(604, 107)
        Me.Dis_WG.Name = "Dis_WG"
        Me.Dis_WG.Size = New System.Drawing.Size(74, 20)
        Me.Dis_WG.TabIndex = 24
        Me.Dis_WG.Text = "Disable"
        Me.Dis_WG.UseVisualStyleBackColor = True
        '
        'Dis_WG2
        '
        Me.Dis_WG2.AutoSize = True
        Me.Dis_WG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dis_WG2.Location = New System.Drawing.Point(604, 162)
        Me.Dis_WG2.Name = "Dis_WG2"
        Me.Dis_WG2.Size = New System.Drawing.Size(74, 20)
        Me.Dis_WG2.TabIndex = 25
        Me.Dis_WG2.Text = "Disable"
        Me.Dis_WG2.UseVisualStyleBackColor = True
        '
        'Dis_Soc
        '
        Me.Dis_Soc.AutoSize = True
        Me.Dis_Soc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dis_Soc.Location = New System.Drawing.Point(604, 222)
        Me.Dis_Soc.Name = "Dis_Soc"
        Me.Dis_Soc.Size = New System.Drawing.Size(74, 20)
        Me.Dis_Soc.TabIndex = 26
        Me.Dis_Soc.Text = "Disable"
        Me.Dis_Soc.UseVisualStyleBackColor = True
        '
        'No_Ping
        '
        Me.No_Ping.AutoSize = True
        Me.No_Ping.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.No_Ping.Location = New System.Drawing.Point(15, 310)
        Me.No_Ping.Name = "No_Ping"
        Me.No_Ping.Size = New System.Drawing.Size(329, 22)
        Me.No_Ping.TabIndex = 27
        Me.No_Ping.Text = "Do NOT Ping for files on Network Paths"
        Me.No_Ping.UseVisualStyleBackColor = True
        '
        'Comm_Method
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 378)
        Me.Controls.Add(Me.No_Ping)
        Me.Controls.Add(Me.Dis_Soc)
        Me.Controls.Add(Me.Dis_WG2)
        Me.Controls.Add(Me.Dis_WG)
        Me.Controls.Add(Me.Dis_WP)
        Me.Controls.Add(Me.Set_NGrok2)
        Me.Controls.Add(Me.Try_Ngrok2)
        Me.Controls.Add(Me.nGrok2_Result)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.Set_Socket)
        Me.Controls.Add(Me.Set_NGrok)
        Me.Controls.Add(Me.Set_PageKite)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Try_Socket)
        Me.Controls.Add(Me.Try_Ngrok)
        Me.Controls.Add(Me.Try_Pagekite)
        Me.Controls.Add(Me.Socket_Result)
        Me.Controls.Add(Me.PageKite_Result)
        Me.Controls.Add(Me.Ngrok_Result)
        Me.Controls.Add(Me.Current_Method)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Comm_Method"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Communication Method"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Current_Method As System.Windows.Forms.Label
    Friend WithEvents Try_Pagekite As System.Windows.Forms.Button
    Friend WithEvents Try_Ngrok As System.Windows.Forms.Button
    Friend WithEvents Try_Socket As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Set_PageKite As System.Windows.Forms.Button
    Friend WithEvents Set_NGrok As System.Windows.Forms.Button
    Friend WithEvents Set_Socket As System.Windows.Forms.Button
    Friend WithEvents Progress As System.Windows.Forms.Label
    Friend WithEvents Ngrok_Result As System.Windows.Forms.Label
    Friend WithEvents PageKite_Result As System.Windows.Forms.Label
    Friend WithEvents Socket_Result As System.Windows.Forms.Label
    Friend WithEvents Set_NGrok2 As System.Windows.Forms.Button
    Friend WithEvents Try_Ngrok2 As System.Windows.Forms.Button
    Friend WithEvents nGrok2_Result As System.Windows.Forms.Label
    Friend WithEvents Dis_WP As System.Windows.Forms.CheckBox
    Friend WithEvents Dis_WG As System.Windows.Forms.CheckBox
    Friend WithEvents Dis_WG2 As System.Windows.Forms.CheckBox
    Friend WithEvents Dis_Soc As System.Windows.Forms.CheckBox
    Friend WithEvents No_Ping As System.Windows.Forms.CheckBox
End Class
