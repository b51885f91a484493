<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Static_WSID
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Static_WSID))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WS_ID = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Curr_Key = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Copy_CB = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Send_Mail = New System.Windows.Forms.ToolStripButton()
        Me.Msg = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(424, 100)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "WorkStation ID :"
        '
        'WS_ID
        '
        Me.WS_ID.AutoSize = True
        Me.WS_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WS_ID.ForeColor = System.Drawing.Color.RoyalBlue
        Me.WS_ID.Location = New System.Drawing.Point(138, 49)
        Me.WS_ID.Name = "WS_ID"
        Me.WS_ID.Size = New System.Drawing.Size(119, 16)
        Me.WS_ID.TabIndex = 2
        Me.WS_ID.Text = "WorkStation ID :"
        '
        'Timer1
        '
        '
        'Curr_Key
        '
        Me.Curr_Key.AutoSize = True
        Me.Curr_Key.Location = New System.Drawing.Point(421, 71)
        Me.Curr_Key.Name = "Curr_Key"
        Me.Curr_Key.Size = New System.Drawing.Size(0, 13)
        Me.Curr_Key.TabIndex = 7
        Me.Curr_Key.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Tan
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Copy_CB, Me.ToolStripSeparator1, Me.Send_Mail})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(516, 27)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Copy_CB
        '
        Me.Copy_CB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Copy_CB.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copy_CB.Image = CType(resources.GetObject("Copy_CB.Image"), System.Drawing.Image)
        Me.Copy_CB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Copy_CB.Name = "Copy_CB"
        Me.Copy_CB.Size = New System.Drawing.Size(149, 24)
        Me.Copy_CB.Text = "Copy WS ID to ClipBoard"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'Send_Mail
        '
        Me.Send_Mail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Send_Mail.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_Mail.Image = CType(resources.GetObject("Send_Mail.Image"), System.Drawing.Image)
        Me.Send_Mail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Send_Mail.Name = "Send_Mail"
        Me.Send_Mail.Size = New System.Drawing.Size(175, 24)
        Me.Send_Mail.Text = "Send WS ID to Zentaza Support"
        '
        'Msg
        '
        Me.Msg.AutoSize = True
        Me.Msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msg.ForeColor = System.Drawing.Color.Red
        Me.Msg.Location = New System.Drawing.Point(13, 89)
        Me.Msg.Name = "Msg"
        Me.Msg.Size = New System.Drawing.Size(80, 16)
        Me.Msg.TabIndex = 6
        Me.Msg.Text = "Message :"
        '
        'Static_WSID
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 135)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Curr_Key)
        Me.Controls.Add(Me.Msg)
        Me.Controls.Add(Me.WS_ID)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Static_WSID"
        Me.ShowIcon = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Static Workstation ID"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WS_ID As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Curr_Key As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Copy_CB As System.Windows.Forms.ToolStripButton
    Friend WithEvents Send_Mail As System.Windows.Forms.ToolStripButton
    Friend WithEvents Msg As System.Windows.Forms.Label
End Class
