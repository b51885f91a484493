<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HL7_Monitor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HL7_Monitor))
        Me.Video_Header_Cust = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.HL7_Log_Clean = New System.Windows.Forms.Button()
        Me.HL7_Log_Yellow = New System.Windows.Forms.PictureBox()
        Me.HL7_Log_Red = New System.Windows.Forms.PictureBox()
        Me.HL7_Log_Green = New System.Windows.Forms.PictureBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Restart_HL7_Service = New System.Windows.Forms.Button()
        Me.HL7_Service_Yellow = New System.Windows.Forms.PictureBox()
        Me.HL7_Service_Red = New System.Windows.Forms.PictureBox()
        Me.HL7_Service_Green = New System.Windows.Forms.PictureBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Processed_Folder_Clean = New System.Windows.Forms.Button()
        Me.Processed_Folder_Red = New System.Windows.Forms.PictureBox()
        Me.Processed_Folder_Yellow = New System.Windows.Forms.PictureBox()
        Me.Processed_Folder_Green = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Clean_File_Folder = New System.Windows.Forms.Button()
        Me.File_Folder_Yellow = New System.Windows.Forms.PictureBox()
        Me.File_Folder_Red = New System.Windows.Forms.PictureBox()
        Me.File_Folder_Green = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Restart_Reader = New System.Windows.Forms.Button()
        Me.Socket_Yellow = New System.Windows.Forms.PictureBox()
        Me.Socket_Red = New System.Windows.Forms.PictureBox()
        Me.Socket_green = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.HL7_Service_Lbl = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.HL7_Log = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Processed_Folder = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.File_Folder = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Socket_Reader_Lbl = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.Video_Header_Cust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.HL7_Log_Yellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HL7_Log_Red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HL7_Log_Green, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.HL7_Service_Yellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HL7_Service_Red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HL7_Service_Green, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.Processed_Folder_Red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Processed_Folder_Yellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Processed_Folder_Green, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.File_Folder_Yellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File_Folder_Red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.File_Folder_Green, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Socket_Yellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_Red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Socket_green, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Video_Header_Cust
        '
        Me.Video_Header_Cust.BackColor = System.Drawing.Color.FloralWhite
        Me.Video_Header_Cust.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Video_Header_Cust.ErrorImage = Nothing
        Me.Video_Header_Cust.InitialImage = Nothing
        Me.Video_Header_Cust.Location = New System.Drawing.Point(748, 458)
        Me.Video_Header_Cust.Name = "Video_Header_Cust"
        Me.Video_Header_Cust.Size = New System.Drawing.Size(35, 37)
        Me.Video_Header_Cust.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Video_Header_Cust.TabIndex = 74
        Me.Video_Header_Cust.TabStop = False
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.Location = New System.Drawing.Point(307, 468)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 37)
        Me.Button1.TabIndex = 55
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox9.Controls.Add(Me.HL7_Log_Clean)
        Me.GroupBox9.Controls.Add(Me.HL7_Log_Yellow)
        Me.GroupBox9.Controls.Add(Me.HL7_Log_Red)
        Me.GroupBox9.Controls.Add(Me.HL7_Log_Green)
        Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox9.Location = New System.Drawing.Point(542, 275)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(250, 84)
        Me.GroupBox9.TabIndex = 70
        Me.GroupBox9.TabStop = False
        '
        'HL7_Log_Clean
        '
        Me.HL7_Log_Clean.BackColor = System.Drawing.Color.Silver
        Me.HL7_Log_Clean.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HL7_Log_Clean.Location = New System.Drawing.Point(155, 17)
        Me.HL7_Log_Clean.Name = "HL7_Log_Clean"
        Me.HL7_Log_Clean.Size = New System.Drawing.Size(75, 47)
        Me.HL7_Log_Clean.TabIndex = 34
        Me.HL7_Log_Clean.Text = "Cleanup Logs"
        Me.HL7_Log_Clean.UseVisualStyleBackColor = False
        '
        'HL7_Log_Yellow
        '
        Me.HL7_Log_Yellow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HL7_Log_Yellow.ErrorImage = Nothing
        Me.HL7_Log_Yellow.InitialImage = Nothing
        Me.HL7_Log_Yellow.Location = New System.Drawing.Point(53, 24)
        Me.HL7_Log_Yellow.Name = "HL7_Log_Yellow"
        Me.HL7_Log_Yellow.Size = New System.Drawing.Size(40, 40)
        Me.HL7_Log_Yellow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HL7_Log_Yellow.TabIndex = 36
        Me.HL7_Log_Yellow.TabStop = False
        '
        'HL7_Log_Red
        '
        Me.HL7_Log_Red.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HL7_Log_Red.ErrorImage = Nothing
        Me.HL7_Log_Red.InitialImage = Nothing
        Me.HL7_Log_Red.Location = New System.Drawing.Point(92, 24)
        Me.HL7_Log_Red.Name = "HL7_Log_Red"
        Me.HL7_Log_Red.Size = New System.Drawing.Size(40, 40)
        Me.HL7_Log_Red.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HL7_Log_Red.TabIndex = 34
        Me.HL7_Log_Red.TabStop = False
        '
        'HL7_Log_Green
        '
        Me.HL7_Log_Green.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HL7_Log_Green.ErrorImage = Nothing
        Me.HL7_Log_Green.InitialImage = Nothing
        Me.HL7_Log_Green.Location = New System.Drawing.Point(14, 24)
        Me.HL7_Log_Green.Name = "HL7_Log_Green"
        Me.HL7_Log_Green.Size = New System.Drawing.Size(40, 40)
        Me.HL7_Log_Green.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HL7_Log_Green.TabIndex = 37
        Me.HL7_Log_Green.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox10.Controls.Add(Me.Restart_HL7_Service)
        Me.GroupBox10.Controls.Add(Me.HL7_Service_Yellow)
        Me.GroupBox10.Controls.Add(Me.HL7_Service_Red)
        Me.GroupBox10.Controls.Add(Me.HL7_Service_Green)
        Me.GroupBox10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox10.Location = New System.Drawing.Point(542, 366)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(250, 84)
        Me.GroupBox10.TabIndex = 69
        Me.GroupBox10.TabStop = False
        '
        'Restart_HL7_Service
        '
        Me.Restart_HL7_Service.BackColor = System.Drawing.Color.Silver
        Me.Restart_HL7_Service.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restart_HL7_Service.Location = New System.Drawing.Point(155, 18)
        Me.Restart_HL7_Service.Name = "Restart_HL7_Service"
        Me.Restart_HL7_Service.Size = New System.Drawing.Size(75, 47)
        Me.Restart_HL7_Service.TabIndex = 30
        Me.Restart_HL7_Service.Text = "Restart Service"
        Me.Restart_HL7_Service.UseVisualStyleBackColor = False
        '
        'HL7_Service_Yellow
        '
        Me.HL7_Service_Yellow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HL7_Service_Yellow.ErrorImage = Nothing
        Me.HL7_Service_Yellow.InitialImage = Nothing
        Me.HL7_Service_Yellow.Location = New System.Drawing.Point(53, 25)
        Me.HL7_Service_Yellow.Name = "HL7_Service_Yellow"
        Me.HL7_Service_Yellow.Size = New System.Drawing.Size(40, 40)
        Me.HL7_Service_Yellow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HL7_Service_Yellow.TabIndex = 43
        Me.HL7_Service_Yellow.TabStop = False
        '
        'HL7_Service_Red
        '
        Me.HL7_Service_Red.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HL7_Service_Red.ErrorImage = Nothing
        Me.HL7_Service_Red.InitialImage = Nothing
        Me.HL7_Service_Red.Location = New System.Drawing.Point(92, 25)
        Me.HL7_Service_Red.Name = "HL7_Service_Red"
        Me.HL7_Service_Red.Size = New System.Drawing.Size(40, 40)
        Me.HL7_Service_Red.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HL7_Service_Red.TabIndex = 42
        Me.HL7_Service_Red.TabStop = False
        '
        'HL7_Service_Green
        '
        Me.HL7_Service_Green.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HL7_Service_Green.ErrorImage = Nothing
        Me.HL7_Service_Green.InitialImage = Nothing
        Me.HL7_Service_Green.Location = New System.Drawing.Point(14, 25)
        Me.HL7_Service_Green.Name = "HL7_Service_Green"
        Me.HL7_Service_Green.Size = New System.Drawing.Size(40, 40)
        Me.HL7_Service_Green.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.HL7_Service_Green.TabIndex = 44
        Me.HL7_Service_Green.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox8.Controls.Add(Me.Processed_Folder_Clean)
        Me.GroupBox8.Controls.Add(Me.Processed_Folder_Red)
        Me.GroupBox8.Controls.Add(Me.Processed_Folder_Yellow)
        Me.GroupBox8.Controls.Add(Me.Processed_Folder_Green)
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox8.Location = New System.Drawing.Point(542, 185)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(250, 84)
        Me.GroupBox8.TabIndex = 68
        Me.GroupBox8.TabStop = False
        '
        'Processed_Folder_Clean
        '
        Me.Processed_Folder_Clean.BackColor = System.Drawing.Color.Silver
        Me.Processed_Folder_Clean.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Processed_Folder_Clean.Location = New System.Drawing.Point(155, 18)
        Me.Processed_Folder_Clean.Name = "Processed_Folder_Clean"
        Me.Processed_Folder_Clean.Size = New System.Drawing.Size(75, 47)
        Me.Processed_Folder_Clean.TabIndex = 31
        Me.Processed_Folder_Clean.Text = "Clean Folder"
        Me.Processed_Folder_Clean.UseVisualStyleBackColor = False
        '
        'Processed_Folder_Red
        '
        Me.Processed_Folder_Red.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Processed_Folder_Red.ErrorImage = Nothing
        Me.Processed_Folder_Red.InitialImage = Nothing
        Me.Processed_Folder_Red.Location = New System.Drawing.Point(91, 25)
        Me.Processed_Folder_Red.Name = "Processed_Folder_Red"
        Me.Processed_Folder_Red.Size = New System.Drawing.Size(40, 40)
        Me.Processed_Folder_Red.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Processed_Folder_Red.TabIndex = 30
        Me.Processed_Folder_Red.TabStop = False
        '
        'Processed_Folder_Yellow
        '
        Me.Processed_Folder_Yellow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Processed_Folder_Yellow.ErrorImage = Nothing
        Me.Processed_Folder_Yellow.InitialImage = Nothing
        Me.Processed_Folder_Yellow.Location = New System.Drawing.Point(52, 25)
        Me.Processed_Folder_Yellow.Name = "Processed_Folder_Yellow"
        Me.Processed_Folder_Yellow.Size = New System.Drawing.Size(40, 40)
        Me.Processed_Folder_Yellow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Processed_Folder_Yellow.TabIndex = 32
        Me.Processed_Folder_Yellow.TabStop = False
        '
        'Processed_Folder_Green
        '
        Me.Processed_Folder_Green.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Processed_Folder_Green.ErrorImage = Nothing
        Me.Processed_Folder_Green.InitialImage = Nothing
        Me.Processed_Folder_Green.Location = New System.Drawing.Point(13, 25)
        Me.Processed_Folder_Green.Name = "Processed_Folder_Green"
        Me.Processed_Folder_Green.Size = New System.Drawing.Size(40, 40)
        Me.Processed_Folder_Green.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Processed_Folder_Green.TabIndex = 33
        Me.Processed_Folder_Green.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox7.Controls.Add(Me.Clean_File_Folder)
        Me.GroupBox7.Controls.Add(Me.File_Folder_Yellow)
        Me.GroupBox7.Controls.Add(Me.File_Folder_Red)
        Me.GroupBox7.Controls.Add(Me.File_Folder_Green)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Location = New System.Drawing.Point(542, 95)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(250, 84)
        Me.GroupBox7.TabIndex = 63
        Me.GroupBox7.TabStop = False
        '
        'Clean_File_Folder
        '
        Me.Clean_File_Folder.BackColor = System.Drawing.Color.Silver
        Me.Clean_File_Folder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clean_File_Folder.Location = New System.Drawing.Point(155, 19)
        Me.Clean_File_Folder.Name = "Clean_File_Folder"
        Me.Clean_File_Folder.Size = New System.Drawing.Size(75, 47)
        Me.Clean_File_Folder.TabIndex = 26
        Me.Clean_File_Folder.Text = "Clean Folder"
        Me.Clean_File_Folder.UseVisualStyleBackColor = False
        '
        'File_Folder_Yellow
        '
        Me.File_Folder_Yellow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.File_Folder_Yellow.ErrorImage = Nothing
        Me.File_Folder_Yellow.InitialImage = Nothing
        Me.File_Folder_Yellow.Location = New System.Drawing.Point(49, 26)
        Me.File_Folder_Yellow.Name = "File_Folder_Yellow"
        Me.File_Folder_Yellow.Size = New System.Drawing.Size(40, 40)
        Me.File_Folder_Yellow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.File_Folder_Yellow.TabIndex = 28
        Me.File_Folder_Yellow.TabStop = False
        '
        'File_Folder_Red
        '
        Me.File_Folder_Red.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.File_Folder_Red.ErrorImage = Nothing
        Me.File_Folder_Red.InitialImage = Nothing
        Me.File_Folder_Red.Location = New System.Drawing.Point(88, 26)
        Me.File_Folder_Red.Name = "File_Folder_Red"
        Me.File_Folder_Red.Size = New System.Drawing.Size(40, 40)
        Me.File_Folder_Red.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.File_Folder_Red.TabIndex = 26
        Me.File_Folder_Red.TabStop = False
        '
        'File_Folder_Green
        '
        Me.File_Folder_Green.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.File_Folder_Green.ErrorImage = Nothing
        Me.File_Folder_Green.InitialImage = Nothing
        Me.File_Folder_Green.Location = New System.Drawing.Point(10, 26)
        Me.File_Folder_Green.Name = "File_Folder_Green"
        Me.File_Folder_Green.Size = New System.Drawing.Size(40, 40)
        Me.File_Folder_Green.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.File_Folder_Green.TabIndex = 29
        Me.File_Folder_Green.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.Restart_Reader)
        Me.GroupBox6.Controls.Add(Me.Socket_Yellow)
        Me.GroupBox6.Controls.Add(Me.Socket_Red)
        Me.GroupBox6.Controls.Add(Me.Socket_green)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(542, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(250, 84)
        Me.GroupBox6.TabIndex = 62
        Me.GroupBox6.TabStop = False
        '
        'Restart_Reader
        '
        Me.Restart_Reader.BackColor = System.Drawing.Color.Silver
        Me.Restart_Reader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restart_Reader.ForeColor = System.Drawing.Color.Black
        Me.Restart_Reader.Location = New System.Drawing.Point(158, 15)
        Me.Restart_Reader.Name = "Restart_Reader"
        Me.Restart_Reader.Size = New System.Drawing.Size(75, 59)
        Me.Restart_Reader.TabIndex = 25
        Me.Restart_Reader.Text = "Restart Reader"
        Me.Restart_Reader.UseVisualStyleBackColor = False
        '
        'Socket_Yellow
        '
        Me.Socket_Yellow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Socket_Yellow.ErrorImage = Nothing
        Me.Socket_Yellow.InitialImage = Nothing
        Me.Socket_Yellow.Location = New System.Drawing.Point(50, 26)
        Me.Socket_Yellow.Name = "Socket_Yellow"
        Me.Socket_Yellow.Size = New System.Drawing.Size(40, 40)
        Me.Socket_Yellow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Socket_Yellow.TabIndex = 23
        Me.Socket_Yellow.TabStop = False
        '
        'Socket_Red
        '
        Me.Socket_Red.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Socket_Red.ErrorImage = Nothing
        Me.Socket_Red.InitialImage = Nothing
        Me.Socket_Red.Location = New System.Drawing.Point(89, 26)
        Me.Socket_Red.Name = "Socket_Red"
        Me.Socket_Red.Size = New System.Drawing.Size(40, 40)
        Me.Socket_Red.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Socket_Red.TabIndex = 21
        Me.Socket_Red.TabStop = False
        '
        'Socket_green
        '
        Me.Socket_green.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Socket_green.ErrorImage = Nothing
        Me.Socket_green.InitialImage = Nothing
        Me.Socket_green.Location = New System.Drawing.Point(11, 26)
        Me.Socket_green.Name = "Socket_green"
        Me.Socket_green.Size = New System.Drawing.Size(40, 40)
        Me.Socket_green.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Socket_green.TabIndex = 24
        Me.Socket_green.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.HL7_Service_Lbl)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(96, 366)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(440, 84)
        Me.GroupBox5.TabIndex = 64
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " HL7 Service"
        '
        'HL7_Service_Lbl
        '
        Me.HL7_Service_Lbl.AutoSize = True
        Me.HL7_Service_Lbl.ForeColor = System.Drawing.Color.White
        Me.HL7_Service_Lbl.Location = New System.Drawing.Point(18, 42)
        Me.HL7_Service_Lbl.Name = "HL7_Service_Lbl"
        Me.HL7_Service_Lbl.Size = New System.Drawing.Size(55, 16)
        Me.HL7_Service_Lbl.TabIndex = 3
        Me.HL7_Service_Lbl.Text = "Label1"
        '
        'PictureBox5
        '
        Me.PictureBox5.ErrorImage = Nothing
        Me.PictureBox5.InitialImage = Nothing
        Me.PictureBox5.Location = New System.Drawing.Point(4, 366)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(89, 84)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 61
        Me.PictureBox5.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.HL7_Log)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(96, 274)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(440, 84)
        Me.GroupBox4.TabIndex = 65
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " HL7 Logged Errors"
        '
        'HL7_Log
        '
        Me.HL7_Log.AutoSize = True
        Me.HL7_Log.ForeColor = System.Drawing.Color.White
        Me.HL7_Log.Location = New System.Drawing.Point(18, 41)
        Me.HL7_Log.Name = "HL7_Log"
        Me.HL7_Log.Size = New System.Drawing.Size(55, 16)
        Me.HL7_Log.TabIndex = 2
        Me.HL7_Log.Text = "Label1"
        '
        'PictureBox4
        '
        Me.PictureBox4.ErrorImage = Nothing
        Me.PictureBox4.InitialImage = Nothing
        Me.PictureBox4.Location = New System.Drawing.Point(3, 277)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(90, 84)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 60
        Me.PictureBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Processed_Folder)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupBox3.Location = New System.Drawing.Point(96, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(440, 84)
        Me.GroupBox3.TabIndex = 66
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " HL7 Processed Files Folder"
        '
        'Processed_Folder
        '
        Me.Processed_Folder.AutoSize = True
        Me.Processed_Folder.ForeColor = System.Drawing.Color.White
        Me.Processed_Folder.Location = New System.Drawing.Point(18, 40)
        Me.Processed_Folder.Name = "Processed_Folder"
        Me.Processed_Folder.Size = New System.Drawing.Size(55, 16)
        Me.Processed_Folder.TabIndex = 1
        Me.Processed_Folder.Text = "Label1"
        '
        'PictureBox3
        '
        Me.PictureBox3.ErrorImage = Nothing
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(3, 187)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(90, 84)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 59
        Me.PictureBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.File_Folder)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(96, 94)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 84)
        Me.GroupBox2.TabIndex = 67
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " HL7 file Folder"
        '
        'File_Folder
        '
        Me.File_Folder.AutoSize = True
        Me.File_Folder.ForeColor = System.Drawing.Color.White
        Me.File_Folder.Location = New System.Drawing.Point(18, 39)
        Me.File_Folder.Name = "File_Folder"
        Me.File_Folder.Size = New System.Drawing.Size(55, 16)
        Me.File_Folder.TabIndex = 1
        Me.File_Folder.Text = "Label1"
        '
        'PictureBox2
        '
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(4, 94)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(89, 84)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 58
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Socket_Reader_Lbl)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(96, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 84)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Socket Reader"
        '
        'Socket_Reader_Lbl
        '
        Me.Socket_Reader_Lbl.AutoSize = True
        Me.Socket_Reader_Lbl.ForeColor = System.Drawing.Color.White
        Me.Socket_Reader_Lbl.Location = New System.Drawing.Point(18, 43)
        Me.Socket_Reader_Lbl.Name = "Socket_Reader_Lbl"
        Me.Socket_Reader_Lbl.Size = New System.Drawing.Size(55, 16)
        Me.Socket_Reader_Lbl.TabIndex = 0
        Me.Socket_Reader_Lbl.Text = "Label1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(89, 84)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 56
        Me.PictureBox1.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Green_On")
        Me.ImageList1.Images.SetKeyName(1, "Red_On")
        Me.ImageList1.Images.SetKeyName(2, "Yellow_On")
        Me.ImageList1.Images.SetKeyName(3, "Green_Off")
        Me.ImageList1.Images.SetKeyName(4, "Red_Off")
        Me.ImageList1.Images.SetKeyName(5, "Yellow_Off")
        '
        'HL7_Monitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 517)
        Me.Controls.Add(Me.Video_Header_Cust)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HL7_Monitor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "HL7 Monitor"
        CType(Me.Video_Header_Cust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.HL7_Log_Yellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HL7_Log_Red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HL7_Log_Green, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.HL7_Service_Yellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HL7_Service_Red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HL7_Service_Green, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.Processed_Folder_Red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Processed_Folder_Yellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Processed_Folder_Green, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.File_Folder_Yellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File_Folder_Red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.File_Folder_Green, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.Socket_Yellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_Red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Socket_green, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Video_Header_Cust As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents HL7_Log_Clean As System.Windows.Forms.Button
    Friend WithEvents HL7_Log_Yellow As System.Windows.Forms.PictureBox
    Friend WithEvents HL7_Log_Red As System.Windows.Forms.PictureBox
    Friend WithEvents HL7_Log_Green As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Restart_HL7_Service As System.Windows.Forms.Button
    Friend WithEvents HL7_Service_Yellow As System.Windows.Forms.PictureBox
    Friend WithEvents HL7_Service_Red As System.Windows.Forms.PictureBox
    Friend WithEvents HL7_Service_Green As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Processed_Folder_Clean As System.Windows.Forms.Button
    Friend WithEvents Processed_Folder_Red As System.Windows.Forms.PictureBox
    Friend WithEvents Processed_Folder_Yellow As System.Windows.Forms.PictureBox
    Friend WithEvents Processed_Folder_Green As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Clean_File_Folder As System.Windows.Forms.Button
    Friend WithEvents File_Folder_Yellow As System.Windows.Forms.PictureBox
    Friend WithEvents File_Folder_Red As System.Windows.Forms.PictureBox
    Friend WithEvents File_Folder_Green As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Restart_Reader As System.Windows.Forms.Button
    Friend WithEvents Socket_Yellow As System.Windows.Forms.PictureBox
    Friend WithEvents Socket_Red As System.Windows.Forms.PictureBox
    Friend WithEvents Socket_green As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents HL7_Service_Lbl As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents HL7_Log As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Processed_Folder As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents File_Folder As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Socket_Reader_Lbl As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
