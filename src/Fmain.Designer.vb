Partial Class Fmain
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fmain))
        Me.ListSong = New System.Windows.Forms.ListBox
        Me.cmdpre = New System.Windows.Forms.Button
        Me.cmdnext = New System.Windows.Forms.Button
        Me.cmdnew = New System.Windows.Forms.Button
        Me.cmddel = New System.Windows.Forms.Button
        Me.TMoveAdd = New System.Windows.Forms.Timer(Me.components)
        Me.OpenPic = New System.Windows.Forms.OpenFileDialog
        Me.T1000 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageMovie = New System.Windows.Forms.ImageList(Me.components)
        Me.Pwmp = New System.Windows.Forms.Panel
        Me.PplayProgressBox = New System.Windows.Forms.Panel
        Me.PplayProgressColor = New System.Windows.Forms.PictureBox
        Me.PplayProgressColorBak = New System.Windows.Forms.PictureBox
        Me.PplayProgress = New System.Windows.Forms.PictureBox
        Me.PVolumeBox = New System.Windows.Forms.Panel
        Me.PVolumeColor = New System.Windows.Forms.PictureBox
        Me.PVolumeColorBak = New System.Windows.Forms.PictureBox
        Me.PVolumeProgress = New System.Windows.Forms.PictureBox
        Me.ImagePlay = New System.Windows.Forms.PictureBox
        Me.PPreNextBox = New System.Windows.Forms.Panel
        Me.ImageVolume = New System.Windows.Forms.PictureBox
        Me.ImageRight = New System.Windows.Forms.PictureBox
        Me.ImageLeft = New System.Windows.Forms.PictureBox
        Me.ImageStop = New System.Windows.Forms.PictureBox
        Me.Labeltimer = New System.Windows.Forms.Label
        Me.LbAlltime = New System.Windows.Forms.Label
        Me.Labelplaying = New System.Windows.Forms.Label
        Me.Lbmovetime = New System.Windows.Forms.Label
        Me.Lbsongname = New System.Windows.Forms.Label
        Me.PanRightBox = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PanList = New System.Windows.Forms.Panel
        Me.Pplay = New System.Windows.Forms.PictureBox
        Me.VSListSong = New System.Windows.Forms.VScrollBar
        Me.PanButtom = New System.Windows.Forms.Panel
        Me.BtSl = New System.Windows.Forms.Button
        Me.PanConctrls = New System.Windows.Forms.Panel
        Me.BtShow = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Cb照片样式 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Cb照片停留时间 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Cb切换效果 = New System.Windows.Forms.ComboBox
        Me.Cb切换速度 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupEnd = New System.Windows.Forms.GroupBox
        Me.PicBkFile = New System.Windows.Forms.PictureBox
        Me.RdtoFile = New System.Windows.Forms.RadioButton
        Me.RdBlack = New System.Windows.Forms.RadioButton
        Me.Rdstay = New System.Windows.Forms.RadioButton
        Me.PicbkfileBox = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RdOne = New System.Windows.Forms.RadioButton
        Me.RdAll = New System.Windows.Forms.RadioButton
        Me.RdAllcyc = New System.Windows.Forms.RadioButton
        Me.RdOneCyc = New System.Windows.Forms.RadioButton
        Me.TSecondCtrls = New System.Windows.Forms.ToolStrip
        Me.ToolSecondShowFull = New System.Windows.Forms.ToolStripSplitButton
        Me.全屏显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.扩展显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.窗口模式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripSeparator
        Me.Tloption = New System.Windows.Forms.ToolStripDropDownButton
        Me.THelp说明 = New System.Windows.Forms.ToolStripMenuItem
        Me.TlRegsvr = New System.Windows.Forms.ToolStripMenuItem
        Me.THelp关于 = New System.Windows.Forms.ToolStripMenuItem
        Me.THelp网站 = New System.Windows.Forms.ToolStripMenuItem
        Me.Picbk = New System.Windows.Forms.PictureBox
        Me.PCtrlS = New System.Windows.Forms.Panel
        Me.LbBible = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MFull = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerVolume = New System.Windows.Forms.Timer(Me.components)
        Me.TAvi = New System.Windows.Forms.Timer(Me.components)
        Me.PanpicDo = New System.Windows.Forms.Panel
        Me.Tbuttom = New System.Windows.Forms.ToolStrip
        Me.TpicLeft = New System.Windows.Forms.ToolStripButton
        Me.TBkFile = New System.Windows.Forms.ToolStripButton
        Me.TpicRight = New System.Windows.Forms.ToolStripButton
        Me.PanTime = New System.Windows.Forms.Panel
        Me.TPic = New System.Windows.Forms.Timer(Me.components)
        Me.TplayProgress = New System.Windows.Forms.Timer(Me.components)
        Me.TBkimage = New System.Windows.Forms.Timer(Me.components)
        Me.TSongListMove = New System.Windows.Forms.Timer(Me.components)
        Me.TPause = New System.Windows.Forms.Timer(Me.components)
        Me.TReSize = New System.Windows.Forms.Timer(Me.components)
        Me.MenuSL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TListOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.TListNew = New System.Windows.Forms.ToolStripMenuItem
        Me.TListClean = New System.Windows.Forms.ToolStripMenuItem
        Me.TListRename = New System.Windows.Forms.ToolStripMenuItem
        Me.TListDel = New System.Windows.Forms.ToolStripMenuItem
        Me.TStart = New System.Windows.Forms.Timer(Me.components)
        Me.TUpdata = New System.Windows.Forms.Timer(Me.components)
        Me.TimerReg = New System.Windows.Forms.Timer(Me.components)
        Me.TBible = New System.Windows.Forms.Timer(Me.components)
        Me.TBibleMove = New System.Windows.Forms.Timer(Me.components)
        Me.PFirstShow = New System.Windows.Forms.Panel
        Me.Lbh = New System.Windows.Forms.Label
        Me.Lbd = New System.Windows.Forms.Label
        Me.Lbf = New System.Windows.Forms.Label
        Me.Lbc = New System.Windows.Forms.Label
        Me.Lbe = New System.Windows.Forms.Label
        Me.Lbb = New System.Windows.Forms.Label
        Me.Lba = New System.Windows.Forms.Label
        Me.PanEX = New System.Windows.Forms.Panel
        Me.Lbex = New System.Windows.Forms.Label
        Me.TBex = New System.Windows.Forms.TrackBar
        Me.CkOp = New System.Windows.Forms.CheckBox
        Me.Tsound = New System.Windows.Forms.Timer(Me.components)
        Me.Pwmp.SuspendLayout()
        Me.PplayProgressBox.SuspendLayout()
        CType(Me.PplayProgressColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PplayProgressColorBak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PplayProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVolumeBox.SuspendLayout()
        CType(Me.PVolumeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PVolumeColorBak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PVolumeProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagePlay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PPreNextBox.SuspendLayout()
        CType(Me.ImageVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanRightBox.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanList.SuspendLayout()
        CType(Me.Pplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanButtom.SuspendLayout()
        Me.PanConctrls.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupEnd.SuspendLayout()
        CType(Me.PicBkFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicbkfileBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TSecondCtrls.SuspendLayout()
        CType(Me.Picbk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PCtrlS.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.PanpicDo.SuspendLayout()
        Me.Tbuttom.SuspendLayout()
        Me.PanTime.SuspendLayout()
        Me.MenuSL.SuspendLayout()
        Me.PFirstShow.SuspendLayout()
        Me.PanEX.SuspendLayout()
        CType(Me.TBex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListSong
        '
        Me.ListSong.AllowDrop = True
        Me.ListSong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListSong.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ListSong.FormattingEnabled = True
        Me.ListSong.IntegralHeight = False
        Me.ListSong.ItemHeight = 12
        Me.ListSong.Location = New System.Drawing.Point(18, 0)
        Me.ListSong.Name = "ListSong"
        Me.ListSong.Size = New System.Drawing.Size(218, 204)
        Me.ListSong.TabIndex = 71
        '
        'cmdpre
        '
        Me.cmdpre.AutoSize = True
        Me.cmdpre.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdpre.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdpre.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdpre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdpre.Location = New System.Drawing.Point(66, 1)
        Me.cmdpre.Name = "cmdpre"
        Me.cmdpre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdpre.Size = New System.Drawing.Size(48, 24)
        Me.cmdpre.TabIndex = 62
        Me.cmdpre.Text = "上移"
        Me.cmdpre.UseVisualStyleBackColor = False
        '
        'cmdnext
        '
        Me.cmdnext.AutoSize = True
        Me.cmdnext.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdnext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdnext.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdnext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdnext.Location = New System.Drawing.Point(120, 1)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdnext.Size = New System.Drawing.Size(48, 24)
        Me.cmdnext.TabIndex = 63
        Me.cmdnext.Text = "下移"
        Me.cmdnext.UseVisualStyleBackColor = False
        '
        'cmdnew
        '
        Me.cmdnew.AutoSize = True
        Me.cmdnew.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdnew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdnew.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdnew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdnew.Location = New System.Drawing.Point(12, 1)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdnew.Size = New System.Drawing.Size(48, 24)
        Me.cmdnew.TabIndex = 64
        Me.cmdnew.Text = "添加"
        Me.cmdnew.UseVisualStyleBackColor = False
        '
        'cmddel
        '
        Me.cmddel.AutoSize = True
        Me.cmddel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmddel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmddel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmddel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmddel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmddel.Location = New System.Drawing.Point(174, 1)
        Me.cmddel.Name = "cmddel"
        Me.cmddel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmddel.Size = New System.Drawing.Size(48, 24)
        Me.cmddel.TabIndex = 61
        Me.cmddel.Text = "删除"
        Me.cmddel.UseVisualStyleBackColor = False
        '
        'TMoveAdd
        '
        Me.TMoveAdd.Interval = 20
        '
        'OpenPic
        '
        Me.OpenPic.FileName = "OpenPicFile"
        Me.OpenPic.Title = "选择背景图片"
        '
        'T1000
        '
        Me.T1000.Enabled = True
        Me.T1000.Interval = 500
        '
        'ImageMovie
        '
        Me.ImageMovie.ImageStream = CType(resources.GetObject("ImageMovie.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageMovie.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageMovie.Images.SetKeyName(0, "play.png")
        Me.ImageMovie.Images.SetKeyName(1, "pause.png")
        '
        'Pwmp
        '
        Me.Pwmp.Controls.Add(Me.PplayProgressBox)
        Me.Pwmp.Location = New System.Drawing.Point(0, 508)
        Me.Pwmp.Name = "Pwmp"
        Me.Pwmp.Size = New System.Drawing.Size(623, 45)
        Me.Pwmp.TabIndex = 75
        Me.Pwmp.Visible = False
        '
        'PplayProgressBox
        '
        Me.PplayProgressBox.BackColor = System.Drawing.Color.Transparent
        Me.PplayProgressBox.BackgroundImage = CType(resources.GetObject("PplayProgressBox.BackgroundImage"), System.Drawing.Image)
        Me.PplayProgressBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PplayProgressBox.Controls.Add(Me.PplayProgressColor)
        Me.PplayProgressBox.Controls.Add(Me.PplayProgressColorBak)
        Me.PplayProgressBox.Controls.Add(Me.PplayProgress)
        Me.PplayProgressBox.Controls.Add(Me.PVolumeBox)
        Me.PplayProgressBox.Controls.Add(Me.ImagePlay)
        Me.PplayProgressBox.Controls.Add(Me.PPreNextBox)
        Me.PplayProgressBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PplayProgressBox.Location = New System.Drawing.Point(0, 0)
        Me.PplayProgressBox.Name = "PplayProgressBox"
        Me.PplayProgressBox.Size = New System.Drawing.Size(623, 45)
        Me.PplayProgressBox.TabIndex = 61
        '
        'PplayProgressColor
        '
        Me.PplayProgressColor.BackColor = System.Drawing.Color.MediumBlue
        Me.PplayProgressColor.Location = New System.Drawing.Point(133, 14)
        Me.PplayProgressColor.Name = "PplayProgressColor"
        Me.PplayProgressColor.Size = New System.Drawing.Size(206, 3)
        Me.PplayProgressColor.TabIndex = 79
        Me.PplayProgressColor.TabStop = False
        '
        'PplayProgressColorBak
        '
        Me.PplayProgressColorBak.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PplayProgressColorBak.Location = New System.Drawing.Point(52, 11)
        Me.PplayProgressColorBak.Name = "PplayProgressColorBak"
        Me.PplayProgressColorBak.Size = New System.Drawing.Size(379, 3)
        Me.PplayProgressColorBak.TabIndex = 78
        Me.PplayProgressColorBak.TabStop = False
        '
        'PplayProgress
        '
        Me.PplayProgress.BackgroundImage = CType(resources.GetObject("PplayProgress.BackgroundImage"), System.Drawing.Image)
        Me.PplayProgress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PplayProgress.Location = New System.Drawing.Point(212, -1)
        Me.PplayProgress.Name = "PplayProgress"
        Me.PplayProgress.Size = New System.Drawing.Size(16, 12)
        Me.PplayProgress.TabIndex = 60
        Me.PplayProgress.TabStop = False
        '
        'PVolumeBox
        '
        Me.PVolumeBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PVolumeBox.Controls.Add(Me.PVolumeColor)
        Me.PVolumeBox.Controls.Add(Me.PVolumeColorBak)
        Me.PVolumeBox.Controls.Add(Me.PVolumeProgress)
        Me.PVolumeBox.Location = New System.Drawing.Point(137, 21)
        Me.PVolumeBox.Name = "PVolumeBox"
        Me.PVolumeBox.Size = New System.Drawing.Size(62, 12)
        Me.PVolumeBox.TabIndex = 1
        '
        'PVolumeColor
        '
        Me.PVolumeColor.BackColor = System.Drawing.Color.MediumBlue
        Me.PVolumeColor.Location = New System.Drawing.Point(13, 13)
        Me.PVolumeColor.Name = "PVolumeColor"
        Me.PVolumeColor.Size = New System.Drawing.Size(62, 3)
        Me.PVolumeColor.TabIndex = 62
        Me.PVolumeColor.TabStop = False
        '
        'PVolumeColorBak
        '
        Me.PVolumeColorBak.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PVolumeColorBak.Location = New System.Drawing.Point(3, 9)
        Me.PVolumeColorBak.Name = "PVolumeColorBak"
        Me.PVolumeColorBak.Size = New System.Drawing.Size(92, 3)
        Me.PVolumeColorBak.TabIndex = 0
        Me.PVolumeColorBak.TabStop = False
        '
        'PVolumeProgress
        '
        Me.PVolumeProgress.BackgroundImage = CType(resources.GetObject("PVolumeProgress.BackgroundImage"), System.Drawing.Image)
        Me.PVolumeProgress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PVolumeProgress.Location = New System.Drawing.Point(33, -1)
        Me.PVolumeProgress.Name = "PVolumeProgress"
        Me.PVolumeProgress.Size = New System.Drawing.Size(12, 12)
        Me.PVolumeProgress.TabIndex = 61
        Me.PVolumeProgress.TabStop = False
        '
        'ImagePlay
        '
        Me.ImagePlay.BackColor = System.Drawing.Color.Transparent
        Me.ImagePlay.BackgroundImage = CType(resources.GetObject("ImagePlay.BackgroundImage"), System.Drawing.Image)
        Me.ImagePlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ImagePlay.Location = New System.Drawing.Point(3, 11)
        Me.ImagePlay.Name = "ImagePlay"
        Me.ImagePlay.Size = New System.Drawing.Size(27, 27)
        Me.ImagePlay.TabIndex = 77
        Me.ImagePlay.TabStop = False
        '
        'PPreNextBox
        '
        Me.PPreNextBox.BackColor = System.Drawing.Color.Transparent
        Me.PPreNextBox.Controls.Add(Me.ImageVolume)
        Me.PPreNextBox.Controls.Add(Me.ImageRight)
        Me.PPreNextBox.Controls.Add(Me.ImageLeft)
        Me.PPreNextBox.Controls.Add(Me.ImageStop)
        Me.PPreNextBox.Location = New System.Drawing.Point(28, 14)
        Me.PPreNextBox.Name = "PPreNextBox"
        Me.PPreNextBox.Size = New System.Drawing.Size(109, 30)
        Me.PPreNextBox.TabIndex = 59
        '
        'ImageVolume
        '
        Me.ImageVolume.BackColor = System.Drawing.Color.Transparent
        Me.ImageVolume.BackgroundImage = CType(resources.GetObject("ImageVolume.BackgroundImage"), System.Drawing.Image)
        Me.ImageVolume.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ImageVolume.Location = New System.Drawing.Point(86, 1)
        Me.ImageVolume.Name = "ImageVolume"
        Me.ImageVolume.Size = New System.Drawing.Size(22, 22)
        Me.ImageVolume.TabIndex = 92
        Me.ImageVolume.TabStop = False
        '
        'ImageRight
        '
        Me.ImageRight.BackColor = System.Drawing.Color.Transparent
        Me.ImageRight.BackgroundImage = CType(resources.GetObject("ImageRight.BackgroundImage"), System.Drawing.Image)
        Me.ImageRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ImageRight.Location = New System.Drawing.Point(58, 1)
        Me.ImageRight.Name = "ImageRight"
        Me.ImageRight.Size = New System.Drawing.Size(22, 22)
        Me.ImageRight.TabIndex = 91
        Me.ImageRight.TabStop = False
        '
        'ImageLeft
        '
        Me.ImageLeft.BackColor = System.Drawing.Color.Transparent
        Me.ImageLeft.BackgroundImage = CType(resources.GetObject("ImageLeft.BackgroundImage"), System.Drawing.Image)
        Me.ImageLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ImageLeft.Location = New System.Drawing.Point(36, 1)
        Me.ImageLeft.Name = "ImageLeft"
        Me.ImageLeft.Size = New System.Drawing.Size(22, 22)
        Me.ImageLeft.TabIndex = 90
        Me.ImageLeft.TabStop = False
        '
        'ImageStop
        '
        Me.ImageStop.BackColor = System.Drawing.Color.Transparent
        Me.ImageStop.BackgroundImage = CType(resources.GetObject("ImageStop.BackgroundImage"), System.Drawing.Image)
        Me.ImageStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ImageStop.Location = New System.Drawing.Point(7, 1)
        Me.ImageStop.Name = "ImageStop"
        Me.ImageStop.Size = New System.Drawing.Size(22, 22)
        Me.ImageStop.TabIndex = 89
        Me.ImageStop.TabStop = False
        '
        'Labeltimer
        '
        Me.Labeltimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Labeltimer.AutoSize = True
        Me.Labeltimer.BackColor = System.Drawing.Color.Transparent
        Me.Labeltimer.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labeltimer.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Labeltimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labeltimer.Location = New System.Drawing.Point(3, 17)
        Me.Labeltimer.Name = "Labeltimer"
        Me.Labeltimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labeltimer.Size = New System.Drawing.Size(41, 12)
        Me.Labeltimer.TabIndex = 36
        Me.Labeltimer.Text = "时间："
        '
        'LbAlltime
        '
        Me.LbAlltime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbAlltime.AutoSize = True
        Me.LbAlltime.BackColor = System.Drawing.Color.Transparent
        Me.LbAlltime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbAlltime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LbAlltime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LbAlltime.Location = New System.Drawing.Point(49, 25)
        Me.LbAlltime.Name = "LbAlltime"
        Me.LbAlltime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbAlltime.Size = New System.Drawing.Size(35, 12)
        Me.LbAlltime.TabIndex = 35
        Me.LbAlltime.Text = "00:00"
        '
        'Labelplaying
        '
        Me.Labelplaying.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Labelplaying.AutoSize = True
        Me.Labelplaying.BackColor = System.Drawing.Color.Transparent
        Me.Labelplaying.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelplaying.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Labelplaying.ForeColor = System.Drawing.Color.Blue
        Me.Labelplaying.Location = New System.Drawing.Point(96, 16)
        Me.Labelplaying.Name = "Labelplaying"
        Me.Labelplaying.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelplaying.Size = New System.Drawing.Size(65, 12)
        Me.Labelplaying.TabIndex = 34
        Me.Labelplaying.Text = "正在播放："
        '
        'Lbmovetime
        '
        Me.Lbmovetime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbmovetime.AutoSize = True
        Me.Lbmovetime.BackColor = System.Drawing.Color.Transparent
        Me.Lbmovetime.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbmovetime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbmovetime.ForeColor = System.Drawing.Color.Red
        Me.Lbmovetime.Location = New System.Drawing.Point(49, 10)
        Me.Lbmovetime.Name = "Lbmovetime"
        Me.Lbmovetime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbmovetime.Size = New System.Drawing.Size(35, 12)
        Me.Lbmovetime.TabIndex = 32
        Me.Lbmovetime.Text = "00:00"
        '
        'Lbsongname
        '
        Me.Lbsongname.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbsongname.AutoSize = True
        Me.Lbsongname.BackColor = System.Drawing.Color.Transparent
        Me.Lbsongname.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbsongname.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbsongname.ForeColor = System.Drawing.Color.Red
        Me.Lbsongname.Location = New System.Drawing.Point(162, 16)
        Me.Lbsongname.Name = "Lbsongname"
        Me.Lbsongname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbsongname.Size = New System.Drawing.Size(113, 12)
        Me.Lbsongname.TabIndex = 33
        Me.Lbsongname.Text = "当前没有歌曲在播放"
        '
        'PanRightBox
        '
        Me.PanRightBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanRightBox.Controls.Add(Me.Panel2)
        Me.PanRightBox.Controls.Add(Me.PanConctrls)
        Me.PanRightBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanRightBox.Location = New System.Drawing.Point(609, 0)
        Me.PanRightBox.Name = "PanRightBox"
        Me.PanRightBox.Size = New System.Drawing.Size(240, 542)
        Me.PanRightBox.TabIndex = 76
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PanList)
        Me.Panel2.Controls.Add(Me.PanButtom)
        Me.Panel2.Controls.Add(Me.BtSl)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 295)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(238, 245)
        Me.Panel2.TabIndex = 79
        '
        'PanList
        '
        Me.PanList.BackColor = System.Drawing.Color.White
        Me.PanList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanList.Controls.Add(Me.Pplay)
        Me.PanList.Controls.Add(Me.VSListSong)
        Me.PanList.Controls.Add(Me.ListSong)
        Me.PanList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanList.Location = New System.Drawing.Point(0, 23)
        Me.PanList.Name = "PanList"
        Me.PanList.Size = New System.Drawing.Size(238, 195)
        Me.PanList.TabIndex = 75
        '
        'Pplay
        '
        Me.Pplay.BackgroundImage = CType(resources.GetObject("Pplay.BackgroundImage"), System.Drawing.Image)
        Me.Pplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pplay.Location = New System.Drawing.Point(67, 100)
        Me.Pplay.Name = "Pplay"
        Me.Pplay.Size = New System.Drawing.Size(16, 16)
        Me.Pplay.TabIndex = 74
        Me.Pplay.TabStop = False
        Me.Pplay.Visible = False
        '
        'VSListSong
        '
        Me.VSListSong.Location = New System.Drawing.Point(169, 2)
        Me.VSListSong.Name = "VSListSong"
        Me.VSListSong.Size = New System.Drawing.Size(16, 67)
        Me.VSListSong.TabIndex = 73
        '
        'PanButtom
        '
        Me.PanButtom.Controls.Add(Me.cmddel)
        Me.PanButtom.Controls.Add(Me.cmdnew)
        Me.PanButtom.Controls.Add(Me.cmdnext)
        Me.PanButtom.Controls.Add(Me.cmdpre)
        Me.PanButtom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanButtom.Location = New System.Drawing.Point(0, 218)
        Me.PanButtom.Name = "PanButtom"
        Me.PanButtom.Size = New System.Drawing.Size(238, 27)
        Me.PanButtom.TabIndex = 74
        '
        'BtSl
        '
        Me.BtSl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtSl.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtSl.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtSl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtSl.Location = New System.Drawing.Point(0, 0)
        Me.BtSl.Name = "BtSl"
        Me.BtSl.Size = New System.Drawing.Size(238, 23)
        Me.BtSl.TabIndex = 1
        Me.BtSl.Text = "播放列表"
        Me.BtSl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtSl.UseVisualStyleBackColor = False
        '
        'PanConctrls
        '
        Me.PanConctrls.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanConctrls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanConctrls.Controls.Add(Me.BtShow)
        Me.PanConctrls.Controls.Add(Me.GroupBox2)
        Me.PanConctrls.Controls.Add(Me.GroupBox3)
        Me.PanConctrls.Controls.Add(Me.GroupEnd)
        Me.PanConctrls.Controls.Add(Me.GroupBox1)
        Me.PanConctrls.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanConctrls.Location = New System.Drawing.Point(0, 0)
        Me.PanConctrls.Name = "PanConctrls"
        Me.PanConctrls.Size = New System.Drawing.Size(238, 295)
        Me.PanConctrls.TabIndex = 78
        '
        'BtShow
        '
        Me.BtShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtShow.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtShow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtShow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtShow.Location = New System.Drawing.Point(0, 0)
        Me.BtShow.Name = "BtShow"
        Me.BtShow.Size = New System.Drawing.Size(236, 23)
        Me.BtShow.TabIndex = 82
        Me.BtShow.Text = "控制面版 ▲"
        Me.BtShow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtShow.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Cb照片样式)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Cb照片停留时间)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(228, 53)
        Me.GroupBox2.TabIndex = 81
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "照片样式"
        '
        'Cb照片样式
        '
        Me.Cb照片样式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb照片样式.FormattingEnabled = True
        Me.Cb照片样式.Items.AddRange(New Object() {"原比例", "拉伸"})
        Me.Cb照片样式.Location = New System.Drawing.Point(42, 21)
        Me.Cb照片样式.Name = "Cb照片样式"
        Me.Cb照片样式.Size = New System.Drawing.Size(81, 20)
        Me.Cb照片样式.TabIndex = 61
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(131, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "停留"
        '
        'Cb照片停留时间
        '
        Me.Cb照片停留时间.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb照片停留时间.FormattingEnabled = True
        Me.Cb照片停留时间.Items.AddRange(New Object() {"1秒", "2秒", "3秒", "4秒", "5秒", "6秒", "8秒", "10秒"})
        Me.Cb照片停留时间.Location = New System.Drawing.Point(161, 21)
        Me.Cb照片停留时间.Name = "Cb照片停留时间"
        Me.Cb照片停留时间.Size = New System.Drawing.Size(53, 20)
        Me.Cb照片停留时间.TabIndex = 61
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "样式"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Cb切换效果)
        Me.GroupBox3.Controls.Add(Me.Cb切换速度)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 179)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(232, 50)
        Me.GroupBox3.TabIndex = 80
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "切换设置"
        '
        'Cb切换效果
        '
        Me.Cb切换效果.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb切换效果.FormattingEnabled = True
        Me.Cb切换效果.Items.AddRange(New Object() {"无效果", "透明过渡"})
        Me.Cb切换效果.Location = New System.Drawing.Point(48, 20)
        Me.Cb切换效果.Name = "Cb切换效果"
        Me.Cb切换效果.Size = New System.Drawing.Size(79, 20)
        Me.Cb切换效果.TabIndex = 58
        '
        'Cb切换速度
        '
        Me.Cb切换速度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb切换速度.FormattingEnabled = True
        Me.Cb切换速度.Items.AddRange(New Object() {"0.3秒", "0.6秒", "1.0秒", "1.5秒", "2.0秒", "3.0秒"})
        Me.Cb切换速度.Location = New System.Drawing.Point(166, 19)
        Me.Cb切换速度.Name = "Cb切换速度"
        Me.Cb切换速度.Size = New System.Drawing.Size(52, 20)
        Me.Cb切换速度.TabIndex = 58
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "效果"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(135, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "速度"
        '
        'GroupEnd
        '
        Me.GroupEnd.Controls.Add(Me.PicBkFile)
        Me.GroupEnd.Controls.Add(Me.RdtoFile)
        Me.GroupEnd.Controls.Add(Me.RdBlack)
        Me.GroupEnd.Controls.Add(Me.Rdstay)
        Me.GroupEnd.Controls.Add(Me.PicbkfileBox)
        Me.GroupEnd.Location = New System.Drawing.Point(3, 102)
        Me.GroupEnd.Name = "GroupEnd"
        Me.GroupEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupEnd.Size = New System.Drawing.Size(232, 70)
        Me.GroupEnd.TabIndex = 79
        Me.GroupEnd.TabStop = False
        Me.GroupEnd.Text = "结束效果"
        '
        'PicBkFile
        '
        Me.PicBkFile.BackColor = System.Drawing.Color.Transparent
        Me.PicBkFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicBkFile.Location = New System.Drawing.Point(157, 32)
        Me.PicBkFile.Name = "PicBkFile"
        Me.PicBkFile.Size = New System.Drawing.Size(48, 32)
        Me.PicBkFile.TabIndex = 61
        Me.PicBkFile.TabStop = False
        '
        'RdtoFile
        '
        Me.RdtoFile.AutoSize = True
        Me.RdtoFile.Location = New System.Drawing.Point(84, 20)
        Me.RdtoFile.Name = "RdtoFile"
        Me.RdtoFile.Size = New System.Drawing.Size(71, 16)
        Me.RdtoFile.TabIndex = 56
        Me.RdtoFile.Tag = "2"
        Me.RdtoFile.Text = "切换背景"
        Me.RdtoFile.UseVisualStyleBackColor = True
        '
        'RdBlack
        '
        Me.RdBlack.AutoSize = True
        Me.RdBlack.Location = New System.Drawing.Point(26, 43)
        Me.RdBlack.Name = "RdBlack"
        Me.RdBlack.Size = New System.Drawing.Size(47, 16)
        Me.RdBlack.TabIndex = 55
        Me.RdBlack.Tag = "1"
        Me.RdBlack.Text = "黑屏"
        Me.RdBlack.UseVisualStyleBackColor = True
        '
        'Rdstay
        '
        Me.Rdstay.AutoSize = True
        Me.Rdstay.Location = New System.Drawing.Point(26, 20)
        Me.Rdstay.Name = "Rdstay"
        Me.Rdstay.Size = New System.Drawing.Size(47, 16)
        Me.Rdstay.TabIndex = 54
        Me.Rdstay.Tag = "0"
        Me.Rdstay.Text = "停留"
        Me.Rdstay.UseVisualStyleBackColor = True
        '
        'PicbkfileBox
        '
        Me.PicbkfileBox.BackColor = System.Drawing.Color.White
        Me.PicbkfileBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicbkfileBox.Location = New System.Drawing.Point(165, 23)
        Me.PicbkfileBox.Name = "PicbkfileBox"
        Me.PicbkfileBox.Size = New System.Drawing.Size(48, 32)
        Me.PicbkfileBox.TabIndex = 62
        Me.PicbkfileBox.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdOne)
        Me.GroupBox1.Controls.Add(Me.RdAll)
        Me.GroupBox1.Controls.Add(Me.RdAllcyc)
        Me.GroupBox1.Controls.Add(Me.RdOneCyc)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(232, 72)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "播放方式"
        '
        'RdOne
        '
        Me.RdOne.AutoSize = True
        Me.RdOne.Location = New System.Drawing.Point(25, 25)
        Me.RdOne.Name = "RdOne"
        Me.RdOne.Size = New System.Drawing.Size(71, 16)
        Me.RdOne.TabIndex = 50
        Me.RdOne.TabStop = True
        Me.RdOne.Tag = "0"
        Me.RdOne.Text = "单个播放"
        Me.RdOne.UseVisualStyleBackColor = True
        '
        'RdAll
        '
        Me.RdAll.AutoSize = True
        Me.RdAll.Location = New System.Drawing.Point(122, 25)
        Me.RdAll.Name = "RdAll"
        Me.RdAll.Size = New System.Drawing.Size(71, 16)
        Me.RdAll.TabIndex = 53
        Me.RdAll.TabStop = True
        Me.RdAll.Tag = "2"
        Me.RdAll.Text = "全部播放"
        Me.RdAll.UseVisualStyleBackColor = True
        '
        'RdAllcyc
        '
        Me.RdAllcyc.AutoSize = True
        Me.RdAllcyc.Location = New System.Drawing.Point(123, 49)
        Me.RdAllcyc.Name = "RdAllcyc"
        Me.RdAllcyc.Size = New System.Drawing.Size(71, 16)
        Me.RdAllcyc.TabIndex = 54
        Me.RdAllcyc.TabStop = True
        Me.RdAllcyc.Tag = "3"
        Me.RdAllcyc.Text = "全部循环"
        Me.RdAllcyc.UseVisualStyleBackColor = True
        '
        'RdOneCyc
        '
        Me.RdOneCyc.AutoSize = True
        Me.RdOneCyc.Location = New System.Drawing.Point(25, 49)
        Me.RdOneCyc.Name = "RdOneCyc"
        Me.RdOneCyc.Size = New System.Drawing.Size(71, 16)
        Me.RdOneCyc.TabIndex = 52
        Me.RdOneCyc.TabStop = True
        Me.RdOneCyc.Tag = "1"
        Me.RdOneCyc.Text = "单个循环"
        Me.RdOneCyc.UseVisualStyleBackColor = True
        '
        'TSecondCtrls
        '
        Me.TSecondCtrls.BackColor = System.Drawing.Color.Transparent
        Me.TSecondCtrls.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TSecondCtrls.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.TSecondCtrls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolSecondShowFull, Me.ToolStripButton5, Me.Tloption})
        Me.TSecondCtrls.Location = New System.Drawing.Point(0, 0)
        Me.TSecondCtrls.Margin = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.TSecondCtrls.Name = "TSecondCtrls"
        Me.TSecondCtrls.Size = New System.Drawing.Size(607, 47)
        Me.TSecondCtrls.TabIndex = 77
        Me.TSecondCtrls.Text = "ToolStrip7"
        '
        'ToolSecondShowFull
        '
        Me.ToolSecondShowFull.BackColor = System.Drawing.Color.Transparent
        Me.ToolSecondShowFull.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolSecondShowFull.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全屏显示ToolStripMenuItem, Me.扩展显示ToolStripMenuItem, Me.窗口模式ToolStripMenuItem})
        Me.ToolSecondShowFull.Image = CType(resources.GetObject("ToolSecondShowFull.Image"), System.Drawing.Image)
        Me.ToolSecondShowFull.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSecondShowFull.Name = "ToolSecondShowFull"
        Me.ToolSecondShowFull.Size = New System.Drawing.Size(88, 44)
        Me.ToolSecondShowFull.Tag = "1"
        Me.ToolSecondShowFull.Text = "放映"
        Me.ToolSecondShowFull.ToolTipText = "投影"
        '
        '全屏显示ToolStripMenuItem
        '
        Me.全屏显示ToolStripMenuItem.Image = CType(resources.GetObject("全屏显示ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.全屏显示ToolStripMenuItem.Name = "全屏显示ToolStripMenuItem"
        Me.全屏显示ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.全屏显示ToolStripMenuItem.Text = "全屏显示_F5"
        '
        '扩展显示ToolStripMenuItem
        '
        Me.扩展显示ToolStripMenuItem.Image = CType(resources.GetObject("扩展显示ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.扩展显示ToolStripMenuItem.Name = "扩展显示ToolStripMenuItem"
        Me.扩展显示ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.扩展显示ToolStripMenuItem.Text = "扩展显示_F5"
        '
        '窗口模式ToolStripMenuItem
        '
        Me.窗口模式ToolStripMenuItem.Image = CType(resources.GetObject("窗口模式ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.窗口模式ToolStripMenuItem.Name = "窗口模式ToolStripMenuItem"
        Me.窗口模式ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.窗口模式ToolStripMenuItem.Text = "退出全屏_Esc"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(6, 47)
        '
        'Tloption
        '
        Me.Tloption.AutoToolTip = False
        Me.Tloption.BackColor = System.Drawing.Color.Transparent
        Me.Tloption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.THelp说明, Me.TlRegsvr, Me.THelp关于, Me.THelp网站})
        Me.Tloption.Image = CType(resources.GetObject("Tloption.Image"), System.Drawing.Image)
        Me.Tloption.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.Tloption.Name = "Tloption"
        Me.Tloption.Size = New System.Drawing.Size(85, 44)
        Me.Tloption.Tag = "显示主菜单"
        Me.Tloption.Text = "选项"
        '
        'THelp说明
        '
        Me.THelp说明.Image = CType(resources.GetObject("THelp说明.Image"), System.Drawing.Image)
        Me.THelp说明.Name = "THelp说明"
        Me.THelp说明.Size = New System.Drawing.Size(124, 22)
        Me.THelp说明.Text = "帮助信息"
        Me.THelp说明.ToolTipText = "帮助 F1"
        '
        'TlRegsvr
        '
        Me.TlRegsvr.Image = CType(resources.GetObject("TlRegsvr.Image"), System.Drawing.Image)
        Me.TlRegsvr.Name = "TlRegsvr"
        Me.TlRegsvr.Size = New System.Drawing.Size(124, 22)
        Me.TlRegsvr.Text = "软件注册"
        '
        'THelp关于
        '
        Me.THelp关于.Image = CType(resources.GetObject("THelp关于.Image"), System.Drawing.Image)
        Me.THelp关于.Name = "THelp关于"
        Me.THelp关于.Size = New System.Drawing.Size(124, 22)
        Me.THelp关于.Text = "关于软件"
        '
        'THelp网站
        '
        Me.THelp网站.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.THelp网站.Image = CType(resources.GetObject("THelp网站.Image"), System.Drawing.Image)
        Me.THelp网站.Name = "THelp网站"
        Me.THelp网站.Size = New System.Drawing.Size(124, 22)
        Me.THelp网站.Text = "甘泉网站"
        '
        'Picbk
        '
        Me.Picbk.BackColor = System.Drawing.Color.Black
        Me.Picbk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Picbk.Location = New System.Drawing.Point(0, 51)
        Me.Picbk.Name = "Picbk"
        Me.Picbk.Size = New System.Drawing.Size(182, 224)
        Me.Picbk.TabIndex = 78
        Me.Picbk.TabStop = False
        '
        'PCtrlS
        '
        Me.PCtrlS.BackColor = System.Drawing.Color.AliceBlue
        Me.PCtrlS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PCtrlS.Controls.Add(Me.LbBible)
        Me.PCtrlS.Controls.Add(Me.TSecondCtrls)
        Me.PCtrlS.Dock = System.Windows.Forms.DockStyle.Top
        Me.PCtrlS.Location = New System.Drawing.Point(0, 0)
        Me.PCtrlS.Name = "PCtrlS"
        Me.PCtrlS.Size = New System.Drawing.Size(609, 50)
        Me.PCtrlS.TabIndex = 79
        '
        'LbBible
        '
        Me.LbBible.BackColor = System.Drawing.Color.Transparent
        Me.LbBible.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LbBible.ForeColor = System.Drawing.Color.Magenta
        Me.LbBible.Location = New System.Drawing.Point(388, 8)
        Me.LbBible.Name = "LbBible"
        Me.LbBible.Size = New System.Drawing.Size(100, 23)
        Me.LbBible.TabIndex = 90
        Me.LbBible.Text = "欢迎您使用：nordanix"
        Me.LbBible.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbBible.Visible = False
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MFull})
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(101, 26)
        '
        'MFull
        '
        Me.MFull.Name = "MFull"
        Me.MFull.Size = New System.Drawing.Size(100, 22)
        Me.MFull.Text = "全屏"
        '
        'TimerVolume
        '
        '
        'TAvi
        '
        Me.TAvi.Interval = 10
        '
        'PanpicDo
        '
        Me.PanpicDo.Controls.Add(Me.Tbuttom)
        Me.PanpicDo.Location = New System.Drawing.Point(150, 471)
        Me.PanpicDo.Name = "PanpicDo"
        Me.PanpicDo.Size = New System.Drawing.Size(90, 30)
        Me.PanpicDo.TabIndex = 87
        '
        'Tbuttom
        '
        Me.Tbuttom.AutoSize = False
        Me.Tbuttom.BackColor = System.Drawing.Color.Transparent
        Me.Tbuttom.Dock = System.Windows.Forms.DockStyle.None
        Me.Tbuttom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tbuttom.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Tbuttom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TpicLeft, Me.TBkFile, Me.TpicRight})
        Me.Tbuttom.Location = New System.Drawing.Point(0, 0)
        Me.Tbuttom.Name = "Tbuttom"
        Me.Tbuttom.Size = New System.Drawing.Size(118, 32)
        Me.Tbuttom.TabIndex = 0
        '
        'TpicLeft
        '
        Me.TpicLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TpicLeft.Enabled = False
        Me.TpicLeft.Image = CType(resources.GetObject("TpicLeft.Image"), System.Drawing.Image)
        Me.TpicLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TpicLeft.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.TpicLeft.Name = "TpicLeft"
        Me.TpicLeft.Size = New System.Drawing.Size(28, 29)
        Me.TpicLeft.Text = "照片逆转"
        Me.TpicLeft.ToolTipText = "逆转"
        '
        'TBkFile
        '
        Me.TBkFile.AutoSize = False
        Me.TBkFile.BackColor = System.Drawing.Color.Black
        Me.TBkFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TBkFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBkFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBkFile.Name = "TBkFile"
        Me.TBkFile.Size = New System.Drawing.Size(32, 29)
        Me.TBkFile.ToolTipText = "播放背景"
        '
        'TpicRight
        '
        Me.TpicRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TpicRight.Enabled = False
        Me.TpicRight.Image = CType(resources.GetObject("TpicRight.Image"), System.Drawing.Image)
        Me.TpicRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TpicRight.Name = "TpicRight"
        Me.TpicRight.Size = New System.Drawing.Size(28, 29)
        Me.TpicRight.ToolTipText = "顺转"
        '
        'PanTime
        '
        Me.PanTime.BackColor = System.Drawing.Color.Transparent
        Me.PanTime.Controls.Add(Me.LbAlltime)
        Me.PanTime.Controls.Add(Me.Lbsongname)
        Me.PanTime.Controls.Add(Me.Lbmovetime)
        Me.PanTime.Controls.Add(Me.Labelplaying)
        Me.PanTime.Controls.Add(Me.Labeltimer)
        Me.PanTime.Location = New System.Drawing.Point(293, 420)
        Me.PanTime.Name = "PanTime"
        Me.PanTime.Size = New System.Drawing.Size(320, 43)
        Me.PanTime.TabIndex = 88
        '
        'TPic
        '
        '
        'TplayProgress
        '
        '
        'TBkimage
        '
        Me.TBkimage.Interval = 500
        '
        'TSongListMove
        '
        Me.TSongListMove.Interval = 40
        '
        'TPause
        '
        Me.TPause.Interval = 500
        '
        'TReSize
        '
        '
        'MenuSL
        '
        Me.MenuSL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TListOpen, Me.TListNew, Me.TListClean, Me.TListRename, Me.TListDel})
        Me.MenuSL.Name = "MainMenu"
        Me.MenuSL.Size = New System.Drawing.Size(137, 114)
        '
        'TListOpen
        '
        Me.TListOpen.Image = CType(resources.GetObject("TListOpen.Image"), System.Drawing.Image)
        Me.TListOpen.Name = "TListOpen"
        Me.TListOpen.Size = New System.Drawing.Size(136, 22)
        Me.TListOpen.Text = "打开列表"
        '
        'TListNew
        '
        Me.TListNew.Image = CType(resources.GetObject("TListNew.Image"), System.Drawing.Image)
        Me.TListNew.Name = "TListNew"
        Me.TListNew.Size = New System.Drawing.Size(136, 22)
        Me.TListNew.Text = "新建列表"
        '
        'TListClean
        '
        Me.TListClean.Image = CType(resources.GetObject("TListClean.Image"), System.Drawing.Image)
        Me.TListClean.Name = "TListClean"
        Me.TListClean.Size = New System.Drawing.Size(136, 22)
        Me.TListClean.Text = "清空列表"
        '
        'TListRename
        '
        Me.TListRename.Image = CType(resources.GetObject("TListRename.Image"), System.Drawing.Image)
        Me.TListRename.Name = "TListRename"
        Me.TListRename.Size = New System.Drawing.Size(136, 22)
        Me.TListRename.Text = "重命名列表"
        '
        'TListDel
        '
        Me.TListDel.Image = CType(resources.GetObject("TListDel.Image"), System.Drawing.Image)
        Me.TListDel.Name = "TListDel"
        Me.TListDel.Size = New System.Drawing.Size(136, 22)
        Me.TListDel.Text = "删除列表"
        '
        'TStart
        '
        Me.TStart.Interval = 500
        '
        'TUpdata
        '
        Me.TUpdata.Interval = 9000
        '
        'TimerReg
        '
        Me.TimerReg.Interval = 3000
        '
        'TBible
        '
        Me.TBible.Interval = 15000
        '
        'TBibleMove
        '
        Me.TBibleMove.Interval = 20
        '
        'PFirstShow
        '
        Me.PFirstShow.BackColor = System.Drawing.Color.Black
        Me.PFirstShow.Controls.Add(Me.Lbh)
        Me.PFirstShow.Controls.Add(Me.Lbd)
        Me.PFirstShow.Controls.Add(Me.Lbf)
        Me.PFirstShow.Controls.Add(Me.Lbc)
        Me.PFirstShow.Controls.Add(Me.Lbe)
        Me.PFirstShow.Controls.Add(Me.Lbb)
        Me.PFirstShow.Controls.Add(Me.Lba)
        Me.PFirstShow.Location = New System.Drawing.Point(114, 119)
        Me.PFirstShow.Name = "PFirstShow"
        Me.PFirstShow.Size = New System.Drawing.Size(454, 227)
        Me.PFirstShow.TabIndex = 89
        '
        'Lbh
        '
        Me.Lbh.AutoSize = True
        Me.Lbh.Font = New System.Drawing.Font("宋体", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbh.Location = New System.Drawing.Point(334, 159)
        Me.Lbh.Name = "Lbh"
        Me.Lbh.Size = New System.Drawing.Size(81, 33)
        Me.Lbh.TabIndex = 4
        Me.Lbh.Text = "播放"
        '
        'Lbd
        '
        Me.Lbd.AutoSize = True
        Me.Lbd.Font = New System.Drawing.Font("宋体", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbd.Location = New System.Drawing.Point(346, 105)
        Me.Lbd.Name = "Lbd"
        Me.Lbd.Size = New System.Drawing.Size(81, 33)
        Me.Lbd.TabIndex = 4
        Me.Lbd.Text = "显示"
        '
        'Lbf
        '
        Me.Lbf.AutoSize = True
        Me.Lbf.Font = New System.Drawing.Font("宋体", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbf.ForeColor = System.Drawing.Color.White
        Me.Lbf.Location = New System.Drawing.Point(148, 159)
        Me.Lbf.Name = "Lbf"
        Me.Lbf.Size = New System.Drawing.Size(180, 33)
        Me.Lbf.TabIndex = 3
        Me.Lbf.Text = "照片和图片"
        '
        'Lbc
        '
        Me.Lbc.AutoSize = True
        Me.Lbc.Font = New System.Drawing.Font("宋体", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbc.ForeColor = System.Drawing.Color.White
        Me.Lbc.Location = New System.Drawing.Point(197, 105)
        Me.Lbc.Name = "Lbc"
        Me.Lbc.Size = New System.Drawing.Size(147, 33)
        Me.Lbc.TabIndex = 3
        Me.Lbc.Text = "桌面扩展"
        '
        'Lbe
        '
        Me.Lbe.AutoSize = True
        Me.Lbe.Font = New System.Drawing.Font("宋体", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbe.Location = New System.Drawing.Point(50, 159)
        Me.Lbe.Name = "Lbe"
        Me.Lbe.Size = New System.Drawing.Size(81, 33)
        Me.Lbe.TabIndex = 1
        Me.Lbe.Text = "支持"
        '
        'Lbb
        '
        Me.Lbb.AutoSize = True
        Me.Lbb.Font = New System.Drawing.Font("宋体", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbb.Location = New System.Drawing.Point(20, 105)
        Me.Lbb.Name = "Lbb"
        Me.Lbb.Size = New System.Drawing.Size(180, 33)
        Me.Lbb.TabIndex = 1
        Me.Lbb.Text = "本软件支持"
        '
        'Lba
        '
        Me.Lba.AutoSize = True
        Me.Lba.Font = New System.Drawing.Font("黑体", 32.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lba.ForeColor = System.Drawing.Color.Yellow
        Me.Lba.Location = New System.Drawing.Point(90, 28)
        Me.Lba.Name = "Lba"
        Me.Lba.Size = New System.Drawing.Size(283, 43)
        Me.Lba.TabIndex = 0
        Me.Lba.Text = "欢迎您的使用"
        '
        'PanEX
        '
        Me.PanEX.BackColor = System.Drawing.Color.Transparent
        Me.PanEX.Controls.Add(Me.Lbex)
        Me.PanEX.Controls.Add(Me.TBex)
        Me.PanEX.Controls.Add(Me.CkOp)
        Me.PanEX.Location = New System.Drawing.Point(271, 54)
        Me.PanEX.Name = "PanEX"
        Me.PanEX.Size = New System.Drawing.Size(160, 47)
        Me.PanEX.TabIndex = 90
        Me.PanEX.Visible = False
        '
        'Lbex
        '
        Me.Lbex.BackColor = System.Drawing.Color.Transparent
        Me.Lbex.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbex.ForeColor = System.Drawing.Color.Red
        Me.Lbex.Location = New System.Drawing.Point(126, 3)
        Me.Lbex.Name = "Lbex"
        Me.Lbex.Size = New System.Drawing.Size(34, 23)
        Me.Lbex.TabIndex = 91
        Me.Lbex.Text = "50%"
        Me.Lbex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBex
        '
        Me.TBex.BackColor = System.Drawing.Color.AliceBlue
        Me.TBex.Location = New System.Drawing.Point(3, 25)
        Me.TBex.Maximum = 100
        Me.TBex.Name = "TBex"
        Me.TBex.Size = New System.Drawing.Size(157, 45)
        Me.TBex.TabIndex = 1
        Me.TBex.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TBex.Value = 50
        '
        'CkOp
        '
        Me.CkOp.AutoSize = True
        Me.CkOp.Location = New System.Drawing.Point(11, 9)
        Me.CkOp.Name = "CkOp"
        Me.CkOp.Size = New System.Drawing.Size(96, 16)
        Me.CkOp.TabIndex = 0
        Me.CkOp.Text = "扩展为半透明"
        Me.CkOp.UseVisualStyleBackColor = True
        '
        'Tsound
        '
        '
        'Fmain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(849, 542)
        Me.Controls.Add(Me.PanEX)
        Me.Controls.Add(Me.PFirstShow)
        Me.Controls.Add(Me.PanTime)
        Me.Controls.Add(Me.PanpicDo)
        Me.Controls.Add(Me.PCtrlS)
        Me.Controls.Add(Me.PanRightBox)
        Me.Controls.Add(Me.Pwmp)
        Me.Controls.Add(Me.Picbk)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "Fmain"
        Me.Text = "nordanix"
        Me.Pwmp.ResumeLayout(False)
        Me.PplayProgressBox.ResumeLayout(False)
        CType(Me.PplayProgressColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PplayProgressColorBak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PplayProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVolumeBox.ResumeLayout(False)
        CType(Me.PVolumeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PVolumeColorBak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PVolumeProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagePlay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PPreNextBox.ResumeLayout(False)
        CType(Me.ImageVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanRightBox.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanList.ResumeLayout(False)
        CType(Me.Pplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanButtom.ResumeLayout(False)
        Me.PanButtom.PerformLayout()
        Me.PanConctrls.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupEnd.ResumeLayout(False)
        Me.GroupEnd.PerformLayout()
        CType(Me.PicBkFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicbkfileBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TSecondCtrls.ResumeLayout(False)
        Me.TSecondCtrls.PerformLayout()
        CType(Me.Picbk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PCtrlS.ResumeLayout(False)
        Me.PCtrlS.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.PanpicDo.ResumeLayout(False)
        Me.Tbuttom.ResumeLayout(False)
        Me.Tbuttom.PerformLayout()
        Me.PanTime.ResumeLayout(False)
        Me.PanTime.PerformLayout()
        Me.MenuSL.ResumeLayout(False)
        Me.PFirstShow.ResumeLayout(False)
        Me.PFirstShow.PerformLayout()
        Me.PanEX.ResumeLayout(False)
        Me.PanEX.PerformLayout()
        CType(Me.TBex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
