Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

    'Initializes the components
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BatchMediaInfoSupporter))
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnFilename = New System.Windows.Forms.ColumnHeader
        Me.ColumnFormat = New System.Windows.Forms.ColumnHeader
        Me.ColumnCodec = New System.Windows.Forms.ColumnHeader
        Me.ColumnDuration = New System.Windows.Forms.ColumnHeader
        Me.ColumnBitRate = New System.Windows.Forms.ColumnHeader
        Me.ColumnFrameSize = New System.Windows.Forms.ColumnHeader
        Me.ColumnFrameRate = New System.Windows.Forms.ColumnHeader
        Me.ColumnAspectRatio = New System.Windows.Forms.ColumnHeader
        Me.ColumnChannel = New System.Windows.Forms.ColumnHeader
        Me.ColumnSampleRate = New System.Windows.Forms.ColumnHeader
        Me.ColumnFileSize = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuStrip_Menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.RemoveFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Button_Clear = New System.Windows.Forms.Button
        Me.GroupBox_ShowHide = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBox_Channel = New System.Windows.Forms.CheckBox
        Me.CheckBox_SampleRate = New System.Windows.Forms.CheckBox
        Me.CheckBox_AspectRatio = New System.Windows.Forms.CheckBox
        Me.CheckBox_FileSize = New System.Windows.Forms.CheckBox
        Me.CheckBox_AutoResize = New System.Windows.Forms.CheckBox
        Me.CheckBox_Bitrate = New System.Windows.Forms.CheckBox
        Me.CheckBox_FrameRate = New System.Windows.Forms.CheckBox
        Me.CheckBox_FrameSize = New System.Windows.Forms.CheckBox
        Me.CheckBox_Duration = New System.Windows.Forms.CheckBox
        Me.CheckBox_Codec = New System.Windows.Forms.CheckBox
        Me.CheckBox_Format = New System.Windows.Forms.CheckBox
        Me.ComboBox_DragDrop = New System.Windows.Forms.ComboBox
        Me.GroupBox_DragDrop = New System.Windows.Forms.GroupBox
        Me.CheckBox_IncludeSubfolders = New System.Windows.Forms.CheckBox
        Me.Button_Default = New System.Windows.Forms.Button
        Me.TextBox_Extensions = New System.Windows.Forms.TextBox
        Me.Panel_More = New System.Windows.Forms.Panel
        Me.GroupBox_Save = New System.Windows.Forms.GroupBox
        Me.CheckBox_SaveToEachFile = New System.Windows.Forms.CheckBox
        Me.ComboBox_SaveOutput = New System.Windows.Forms.ComboBox
        Me.ComboBox_SaveMediaType = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button_SaveAs = New System.Windows.Forms.Button
        Me.Button_About = New System.Windows.Forms.Button
        Me.Button_Donate = New System.Windows.Forms.Button
        Me.LinkLabel_Link = New System.Windows.Forms.LinkLabel
        Me.BackgroundWorker_GettingMediaInfos = New System.ComponentModel.BackgroundWorker
        Me.ToolTip_Informations = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBox_Info = New System.Windows.Forms.TextBox
        Me.BackgroundWorker_AddingFiles = New System.ComponentModel.BackgroundWorker
        Me.Timer_FadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Animate = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip_Menu.SuspendLayout()
        Me.GroupBox_ShowHide.SuspendLayout()
        Me.GroupBox_DragDrop.SuspendLayout()
        Me.Panel_More.SuspendLayout()
        Me.GroupBox_Save.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'ListView1
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.AllowDrop = True
        Me.ListView1.BackColor = System.Drawing.SystemColors.Control
        Me.ListView1.BackgroundImage = My.Resources.Resources.BGLines
        Me.ListView1.BackgroundImageTiled = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnFilename, Me.ColumnFormat, Me.ColumnCodec, Me.ColumnDuration, Me.ColumnBitRate, Me.ColumnFrameSize, Me.ColumnFrameRate, Me.ColumnAspectRatio, Me.ColumnChannel, Me.ColumnSampleRate, Me.ColumnFileSize})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.ForeColor = System.Drawing.Color.Black
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(10, 10)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(512, 390)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        'ColumnFilename
        Me.ColumnFilename.Text = "Filename"
        Me.ColumnFilename.Width = 246
        'ColumnFormat
        Me.ColumnFormat.Text = "Format"
        Me.ColumnFormat.Width = 147
        'ColumnCodec
        Me.ColumnCodec.Text = "Codec"
        Me.ColumnCodec.Width = 91
        'ColumnDuration
        Me.ColumnDuration.Text = "Duration"
        Me.ColumnDuration.Width = 0
        'ColumnBitRate
        Me.ColumnBitRate.Text = "Bit Rate"
        Me.ColumnBitRate.Width = 0
        'ColumnFrameSize
        Me.ColumnFrameSize.Text = "Frame Size"
        Me.ColumnFrameSize.Width = 0
        'ColumnFrameRate
        Me.ColumnFrameRate.Text = "Frame Rate"
        Me.ColumnFrameRate.Width = 0
        'ColumnAspectRatio
        Me.ColumnAspectRatio.Text = "Aspect Ratio"
        Me.ColumnAspectRatio.Width = 0
        'ColumnChannel
        Me.ColumnChannel.Text = "A: Channel"
        Me.ColumnChannel.Width = 0
        'ColumnSampleRate
        Me.ColumnSampleRate.Text = "A: Sample Rate"
        Me.ColumnSampleRate.Width = 0
        'ColumnFileSize
        Me.ColumnFileSize.Text = "File Size"
        Me.ColumnFileSize.Width = 0
        'ContextMenuStrip_Menu
        Me.ContextMenuStrip_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ContextMenuStrip_Menu.BackgroundImage = CType(resources.GetObject("ContextMenuStrip_Menu.BackgroundImage"), System.Drawing.Image)
        Me.ContextMenuStrip_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileLocationToolStripMenuItem, Me.ToolStripSeparator1, Me.SaveToTextFileToolStripMenuItem, Me.ToolStripSeparator2, Me.RemoveFromListToolStripMenuItem, Me.ToolStripSeparator3, Me.ClearListToolStripMenuItem})
        Me.ContextMenuStrip_Menu.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_Menu.Size = New System.Drawing.Size(217, 110)
        'OpenFileLocationToolStripMenuItem
        Me.OpenFileLocationToolStripMenuItem.Image = CType(resources.GetObject("OpenFileLocationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenFileLocationToolStripMenuItem.Name = "OpenFileLocationToolStripMenuItem"
        Me.OpenFileLocationToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.OpenFileLocationToolStripMenuItem.Text = "Open File Location"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(213, 6)
        'SaveToTextFileToolStripMenuItem
        Me.SaveToTextFileToolStripMenuItem.Image = CType(resources.GetObject("SaveToTextFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToTextFileToolStripMenuItem.Name = "SaveToTextFileToolStripMenuItem"
        Me.SaveToTextFileToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.SaveToTextFileToolStripMenuItem.Text = "Save Selected to a Text file"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(213, 6)
        'RemoveFromListToolStripMenuItem
        Me.RemoveFromListToolStripMenuItem.Image = CType(resources.GetObject("RemoveFromListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveFromListToolStripMenuItem.Name = "RemoveFromListToolStripMenuItem"
        Me.RemoveFromListToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.RemoveFromListToolStripMenuItem.Text = "Remove Selected From List"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(213, 6)
        'ClearListToolStripMenuItem
        Me.ClearListToolStripMenuItem.Image = CType(resources.GetObject("ClearListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ClearListToolStripMenuItem.Text = "Clear List"
        'Button_Clear
        Me.Button_Clear.Enabled = False
        Me.Button_Clear.ForeColor = System.Drawing.Color.Black
        Me.Button_Clear.Location = New System.Drawing.Point(162, 3)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(134, 23)
        Me.Button_Clear.TabIndex = 5
        Me.Button_Clear.Text = "Clear"
        Me.ToolTip_Informations.SetToolTip(Me.Button_Clear, "Clear all files and informations")
        Me.Button_Clear.UseVisualStyleBackColor = True
        'GroupBox_ShowHide
        Me.GroupBox_ShowHide.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox_ShowHide.Controls.Add(Me.Label2)
        Me.GroupBox_ShowHide.Controls.Add(Me.Label4)
        Me.GroupBox_ShowHide.Controls.Add(Me.Label1)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_Channel)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_SampleRate)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_AspectRatio)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_FileSize)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_AutoResize)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_Bitrate)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_FrameRate)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_FrameSize)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_Duration)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_Codec)
        Me.GroupBox_ShowHide.Controls.Add(Me.CheckBox_Format)
        Me.GroupBox_ShowHide.Location = New System.Drawing.Point(10, 113)
        Me.GroupBox_ShowHide.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox_ShowHide.Name = "GroupBox_ShowHide"
        Me.GroupBox_ShowHide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_ShowHide.Size = New System.Drawing.Size(296, 140)
        Me.GroupBox_ShowHide.TabIndex = 7
        Me.GroupBox_ShowHide.TabStop = False
        Me.GroupBox_ShowHide.Text = "Show - Hide Columns"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(196, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Columns Size:"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(6, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Video:"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(196, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Audio:"
        'CheckBox_Channel
        Me.CheckBox_Channel.AutoSize = True
        Me.CheckBox_Channel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_Channel.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_Channel.Location = New System.Drawing.Point(202, 41)
        Me.CheckBox_Channel.Name = "CheckBox_Channel"
        Me.CheckBox_Channel.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox_Channel.TabIndex = 9
        Me.CheckBox_Channel.Text = "Channel"
        Me.CheckBox_Channel.UseVisualStyleBackColor = False
        'CheckBox_SampleRate
        Me.CheckBox_SampleRate.AutoSize = True
        Me.CheckBox_SampleRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_SampleRate.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_SampleRate.Location = New System.Drawing.Point(202, 64)
        Me.CheckBox_SampleRate.Name = "CheckBox_SampleRate"
        Me.CheckBox_SampleRate.Size = New System.Drawing.Size(86, 17)
        Me.CheckBox_SampleRate.TabIndex = 8
        Me.CheckBox_SampleRate.Text = "Sample Rate"
        Me.CheckBox_SampleRate.UseVisualStyleBackColor = False
        'CheckBox_AspectRatio
        Me.CheckBox_AspectRatio.AutoSize = True
        Me.CheckBox_AspectRatio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_AspectRatio.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_AspectRatio.Location = New System.Drawing.Point(102, 87)
        Me.CheckBox_AspectRatio.Name = "CheckBox_AspectRatio"
        Me.CheckBox_AspectRatio.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox_AspectRatio.TabIndex = 7
        Me.CheckBox_AspectRatio.Text = "Aspect Ratio"
        Me.CheckBox_AspectRatio.UseVisualStyleBackColor = False
        'CheckBox_FileSize
        Me.CheckBox_FileSize.AutoSize = True
        Me.CheckBox_FileSize.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_FileSize.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_FileSize.Location = New System.Drawing.Point(102, 110)
        Me.CheckBox_FileSize.Name = "CheckBox_FileSize"
        Me.CheckBox_FileSize.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_FileSize.TabIndex = 6
        Me.CheckBox_FileSize.Text = "File Size"
        Me.CheckBox_FileSize.UseVisualStyleBackColor = False
        'CheckBox_AutoResize
        Me.CheckBox_AutoResize.AutoSize = True
        Me.CheckBox_AutoResize.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_AutoResize.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_AutoResize.Location = New System.Drawing.Point(202, 110)
        Me.CheckBox_AutoResize.Name = "CheckBox_AutoResize"
        Me.CheckBox_AutoResize.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox_AutoResize.TabIndex = 17
        Me.CheckBox_AutoResize.Text = "Auto Resize"
        Me.ToolTip_Informations.SetToolTip(Me.CheckBox_AutoResize, "Auto resize columns to fit texts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and disable user manual resize.")
        Me.CheckBox_AutoResize.UseVisualStyleBackColor = False
        'CheckBox_Bitrate
        Me.CheckBox_Bitrate.AutoSize = True
        Me.CheckBox_Bitrate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_Bitrate.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_Bitrate.Location = New System.Drawing.Point(15, 110)
        Me.CheckBox_Bitrate.Name = "CheckBox_Bitrate"
        Me.CheckBox_Bitrate.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_Bitrate.TabIndex = 5
        Me.CheckBox_Bitrate.Text = "Bit Rate"
        Me.CheckBox_Bitrate.UseVisualStyleBackColor = False
        'CheckBox_FrameRate
        Me.CheckBox_FrameRate.AutoSize = True
        Me.CheckBox_FrameRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_FrameRate.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_FrameRate.Location = New System.Drawing.Point(102, 64)
        Me.CheckBox_FrameRate.Name = "CheckBox_FrameRate"
        Me.CheckBox_FrameRate.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox_FrameRate.TabIndex = 4
        Me.CheckBox_FrameRate.Text = "Frame Rate"
        Me.CheckBox_FrameRate.UseVisualStyleBackColor = False
        'CheckBox_FrameSize
        Me.CheckBox_FrameSize.AutoSize = True
        Me.CheckBox_FrameSize.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_FrameSize.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_FrameSize.Location = New System.Drawing.Point(102, 41)
        Me.CheckBox_FrameSize.Name = "CheckBox_FrameSize"
        Me.CheckBox_FrameSize.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox_FrameSize.TabIndex = 3
        Me.CheckBox_FrameSize.Text = "Frame Size"
        Me.CheckBox_FrameSize.UseVisualStyleBackColor = False
        'CheckBox_Duration
        Me.CheckBox_Duration.AutoSize = True
        Me.CheckBox_Duration.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_Duration.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_Duration.Location = New System.Drawing.Point(15, 87)
        Me.CheckBox_Duration.Name = "CheckBox_Duration"
        Me.CheckBox_Duration.Size = New System.Drawing.Size(67, 17)
        Me.CheckBox_Duration.TabIndex = 2
        Me.CheckBox_Duration.Text = "Duration"
        Me.CheckBox_Duration.UseVisualStyleBackColor = False
        'CheckBox_Codec
        Me.CheckBox_Codec.AutoSize = True
        Me.CheckBox_Codec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_Codec.Checked = True
        Me.CheckBox_Codec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Codec.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_Codec.Location = New System.Drawing.Point(15, 64)
        Me.CheckBox_Codec.Name = "CheckBox_Codec"
        Me.CheckBox_Codec.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox_Codec.TabIndex = 1
        Me.CheckBox_Codec.Text = "Codec"
        Me.CheckBox_Codec.UseVisualStyleBackColor = False
        'CheckBox_Format
        Me.CheckBox_Format.AutoSize = True
        Me.CheckBox_Format.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_Format.Checked = True
        Me.CheckBox_Format.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Format.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_Format.Location = New System.Drawing.Point(15, 41)
        Me.CheckBox_Format.Name = "CheckBox_Format"
        Me.CheckBox_Format.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_Format.TabIndex = 0
        Me.CheckBox_Format.Text = "Format"
        Me.CheckBox_Format.UseVisualStyleBackColor = False
        'ComboBox_DragDrop
        Me.ComboBox_DragDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DragDrop.ForeColor = System.Drawing.Color.Black
        Me.ComboBox_DragDrop.FormattingEnabled = True
        Me.ComboBox_DragDrop.Items.AddRange(New Object() {"Supported Audios & Videos", "Supported Audios only", "Supported Videos only", "All the files in the system (*.*)", "These files extension :"})
        Me.ComboBox_DragDrop.Location = New System.Drawing.Point(12, 21)
        Me.ComboBox_DragDrop.Name = "ComboBox_DragDrop"
        Me.ComboBox_DragDrop.Size = New System.Drawing.Size(273, 21)
        Me.ComboBox_DragDrop.TabIndex = 19
        'GroupBox_DragDrop
        Me.GroupBox_DragDrop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox_DragDrop.Controls.Add(Me.ComboBox_DragDrop)
        Me.GroupBox_DragDrop.Controls.Add(Me.CheckBox_IncludeSubfolders)
        Me.GroupBox_DragDrop.Controls.Add(Me.Button_Default)
        Me.GroupBox_DragDrop.Controls.Add(Me.TextBox_Extensions)
        Me.GroupBox_DragDrop.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_DragDrop.ForeColor = System.Drawing.Color.Black
        Me.GroupBox_DragDrop.Location = New System.Drawing.Point(10, 2)
        Me.GroupBox_DragDrop.Name = "GroupBox_DragDrop"
        Me.GroupBox_DragDrop.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox_DragDrop.Size = New System.Drawing.Size(296, 103)
        Me.GroupBox_DragDrop.TabIndex = 9
        Me.GroupBox_DragDrop.TabStop = False
        Me.GroupBox_DragDrop.Text = "Drag and Drop"
        'CheckBox_IncludeSubfolders
        Me.CheckBox_IncludeSubfolders.AutoSize = True
        Me.CheckBox_IncludeSubfolders.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBox_IncludeSubfolders.Checked = True
        Me.CheckBox_IncludeSubfolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_IncludeSubfolders.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_IncludeSubfolders.Location = New System.Drawing.Point(12, 76)
        Me.CheckBox_IncludeSubfolders.Name = "CheckBox_IncludeSubfolders"
        Me.CheckBox_IncludeSubfolders.Size = New System.Drawing.Size(242, 17)
        Me.CheckBox_IncludeSubfolders.TabIndex = 15
        Me.CheckBox_IncludeSubfolders.Text = "Include Files From All Folders & All Subfolders"
        Me.ToolTip_Informations.SetToolTip(Me.CheckBox_IncludeSubfolders, "Include media files from all folders and subfolder")
        Me.CheckBox_IncludeSubfolders.UseMnemonic = False
        Me.CheckBox_IncludeSubfolders.UseVisualStyleBackColor = False
        'Button_Default
        Me.Button_Default.Enabled = False
        Me.Button_Default.ForeColor = System.Drawing.Color.Black
        Me.Button_Default.Image = CType(resources.GetObject("Button_Default.Image"), System.Drawing.Image)
        Me.Button_Default.Location = New System.Drawing.Point(261, 49)
        Me.Button_Default.Name = "Button_Default"
        Me.Button_Default.Size = New System.Drawing.Size(25, 20)
        Me.Button_Default.TabIndex = 13
        Me.ToolTip_Informations.SetToolTip(Me.Button_Default, "Insert Default Supported Media Extensions")
        Me.Button_Default.UseVisualStyleBackColor = True
        'TextBox_Extensions
        Me.TextBox_Extensions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Extensions.Enabled = False
        Me.TextBox_Extensions.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Extensions.Location = New System.Drawing.Point(12, 49)
        Me.TextBox_Extensions.Name = "TextBox_Extensions"
        Me.TextBox_Extensions.Size = New System.Drawing.Size(245, 20)
        Me.TextBox_Extensions.TabIndex = 12
        Me.TextBox_Extensions.Text = "3g2,3gp,asf,avi,dpg,flv,mkv,mov,mp4,mpg,mpeg,ogm,rm,wmv,aac,ac3,acm,amr,amr,flac," & _
            "m2ts,m4a,mka,mp2,mp3,mpa,ogg,ra,ts,wav,webm,wma"
        Me.ToolTip_Informations.SetToolTip(Me.TextBox_Extensions, "Supported media file extensions")
        'Panel_More
        Me.Panel_More.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_More.Controls.Add(Me.GroupBox_Save)
        Me.Panel_More.Controls.Add(Me.Panel2)
        Me.Panel_More.Controls.Add(Me.LinkLabel_Link)
        Me.Panel_More.Controls.Add(Me.GroupBox_ShowHide)
        Me.Panel_More.Controls.Add(Me.GroupBox_DragDrop)
        Me.Panel_More.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_More.Location = New System.Drawing.Point(522, 10)
        Me.Panel_More.MinimumSize = New System.Drawing.Size(311, 364)
        Me.Panel_More.Name = "Panel_More"
        Me.Panel_More.Padding = New System.Windows.Forms.Padding(10, 2, 5, 5)
        Me.Panel_More.Size = New System.Drawing.Size(311, 412)
        Me.Panel_More.TabIndex = 11
        'GroupBox_Save
        Me.GroupBox_Save.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox_Save.Controls.Add(Me.CheckBox_SaveToEachFile)
        Me.GroupBox_Save.Controls.Add(Me.ComboBox_SaveOutput)
        Me.GroupBox_Save.Controls.Add(Me.ComboBox_SaveMediaType)
        Me.GroupBox_Save.ForeColor = System.Drawing.Color.Black
        Me.GroupBox_Save.Location = New System.Drawing.Point(10, 262)
        Me.GroupBox_Save.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox_Save.Name = "GroupBox_Save"
        Me.GroupBox_Save.Size = New System.Drawing.Size(296, 64)
        Me.GroupBox_Save.TabIndex = 12
        Me.GroupBox_Save.TabStop = False
        Me.GroupBox_Save.Text = "Save As - Output"
        'CheckBox_SaveToEachFile
        Me.CheckBox_SaveToEachFile.AutoSize = True
        Me.CheckBox_SaveToEachFile.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_SaveToEachFile.Location = New System.Drawing.Point(270, 30)
        Me.CheckBox_SaveToEachFile.Name = "CheckBox_SaveToEachFile"
        Me.CheckBox_SaveToEachFile.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_SaveToEachFile.TabIndex = 19
        Me.ToolTip_Informations.SetToolTip(Me.CheckBox_SaveToEachFile, "Save informations" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to each file instead" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of one fil" & _
                "e!")
        Me.CheckBox_SaveToEachFile.UseVisualStyleBackColor = True
        'ComboBox_SaveOutput
        Me.ComboBox_SaveOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SaveOutput.ForeColor = System.Drawing.Color.Black
        Me.ComboBox_SaveOutput.FormattingEnabled = True
        Me.ComboBox_SaveOutput.Items.AddRange(New Object() {"Output all Informations", "Output only checked Columns"})
        Me.ComboBox_SaveOutput.Location = New System.Drawing.Point(93, 26)
        Me.ComboBox_SaveOutput.Name = "ComboBox_SaveOutput"
        Me.ComboBox_SaveOutput.Size = New System.Drawing.Size(171, 21)
        Me.ComboBox_SaveOutput.TabIndex = 18
        'ComboBox_SaveMediaType
        Me.ComboBox_SaveMediaType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SaveMediaType.ForeColor = System.Drawing.Color.Black
        Me.ComboBox_SaveMediaType.FormattingEnabled = True
        Me.ComboBox_SaveMediaType.Items.AddRange(New Object() {"All files", "Good files", "Bad files"})
        Me.ComboBox_SaveMediaType.Location = New System.Drawing.Point(12, 26)
        Me.ComboBox_SaveMediaType.Name = "ComboBox_SaveMediaType"
        Me.ComboBox_SaveMediaType.Size = New System.Drawing.Size(75, 21)
        Me.ComboBox_SaveMediaType.TabIndex = 17
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Button_SaveAs)
        Me.Panel2.Controls.Add(Me.Button_About)
        Me.Panel2.Controls.Add(Me.Button_Clear)
        Me.Panel2.Controls.Add(Me.Button_Donate)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(10, 334)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(296, 56)
        Me.Panel2.TabIndex = 11
        'Button_SaveAs
        Me.Button_SaveAs.Enabled = False
        Me.Button_SaveAs.ForeColor = System.Drawing.Color.Black
        Me.Button_SaveAs.Location = New System.Drawing.Point(0, 3)
        Me.Button_SaveAs.Name = "Button_SaveAs"
        Me.Button_SaveAs.Size = New System.Drawing.Size(156, 23)
        Me.Button_SaveAs.TabIndex = 7
        Me.Button_SaveAs.Text = "Save As"
        Me.ToolTip_Informations.SetToolTip(Me.Button_SaveAs, "Save files to a text file.")
        Me.Button_SaveAs.UseVisualStyleBackColor = True
        'Button_About
        Me.Button_About.ForeColor = System.Drawing.Color.Black
        Me.Button_About.Location = New System.Drawing.Point(162, 32)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(134, 23)
        Me.Button_About.TabIndex = 9
        Me.Button_About.Text = "About"
        Me.ToolTip_Informations.SetToolTip(Me.Button_About, "About this software")
        Me.Button_About.UseVisualStyleBackColor = True
        'Button_Donate
        Me.Button_Donate.ForeColor = System.Drawing.Color.Black
        Me.Button_Donate.Location = New System.Drawing.Point(0, 32)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(156, 23)
        Me.Button_Donate.TabIndex = 8
        Me.Button_Donate.Text = "Donate"
        Me.ToolTip_Informations.SetToolTip(Me.Button_Donate, "Support EVNEFEN softwares by donating.")
        Me.Button_Donate.UseVisualStyleBackColor = True
        'LinkLabel_Link
        Me.LinkLabel_Link.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_Link.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LinkLabel_Link.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel_Link.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_Link.Location = New System.Drawing.Point(10, 390)
        Me.LinkLabel_Link.Name = "LinkLabel_Link"
        Me.LinkLabel_Link.Size = New System.Drawing.Size(296, 17)
        Me.LinkLabel_Link.TabIndex = 10
        Me.LinkLabel_Link.TabStop = True
        Me.LinkLabel_Link.Text = "Click here to Support EVNEFEN softwares"
        Me.LinkLabel_Link.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        'BackgroundWorker_GettingMediaInfos
        Me.BackgroundWorker_GettingMediaInfos.WorkerReportsProgress = True
        Me.BackgroundWorker_GettingMediaInfos.WorkerSupportsCancellation = True
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.TextBox_Info)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(10, 400)
        Me.Panel1.MaximumSize = New System.Drawing.Size(0, 22)
        Me.Panel1.MinimumSize = New System.Drawing.Size(512, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.Panel1.Size = New System.Drawing.Size(512, 22)
        Me.Panel1.TabIndex = 12
        'TextBox_Info
        Me.TextBox_Info.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox_Info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Info.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_Info.Enabled = False
        Me.TextBox_Info.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Info.Location = New System.Drawing.Point(0, 6)
        Me.TextBox_Info.Name = "TextBox_Info"
        Me.TextBox_Info.ReadOnly = True
        Me.TextBox_Info.ShortcutsEnabled = False
        Me.TextBox_Info.Size = New System.Drawing.Size(512, 13)
        Me.TextBox_Info.TabIndex = 0
        Me.TextBox_Info.Text = "..."
        Me.TextBox_Info.WordWrap = False
        'BackgroundWorker_AddingFiles
        Me.BackgroundWorker_AddingFiles.WorkerReportsProgress = True
        Me.BackgroundWorker_AddingFiles.WorkerSupportsCancellation = True
        'Timer_FadeIn
        Me.Timer_FadeIn.Interval = 4
        'Timer_Animate
        Me.Timer_Animate.Interval = 5
        'BatchMediaInfoSupporter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(838, 427)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_More)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(854, 466)
        Me.Name = "BatchMediaInfoSupporter"
        Me.Opacity = 0
        Me.Padding = New System.Windows.Forms.Padding(10, 10, 5, 5)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Media Info Supporter"
        Me.ContextMenuStrip_Menu.ResumeLayout(False)
        Me.GroupBox_ShowHide.ResumeLayout(False)
        Me.GroupBox_ShowHide.PerformLayout()
        Me.GroupBox_DragDrop.ResumeLayout(False)
        Me.GroupBox_DragDrop.PerformLayout()
        Me.Panel_More.ResumeLayout(False)
        Me.GroupBox_Save.ResumeLayout(False)
        Me.GroupBox_Save.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
