Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents picBanner As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents btnWindowBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents btnWindowFont As System.Windows.Forms.Button
    Friend WithEvents fontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents btnFontColor As System.Windows.Forms.Button
    Friend WithEvents chkWindowColorTransparent As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents windowColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents fontColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbnBytes As System.Windows.Forms.RadioButton
    Friend WithEvents rbnKilobytes As System.Windows.Forms.RadioButton
    Friend WithEvents rbnMegabytes As System.Windows.Forms.RadioButton
    Friend WithEvents rbnGigabytes As System.Windows.Forms.RadioButton
    Friend WithEvents tbrOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents chkStartWithWindows As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkDisplayRemovableDrivesInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayUptime As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayNetworkInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayCPUInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayHardDrivesInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayPagingFileInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayMemoryInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayOwnerInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayOSInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayCDRomDrivesInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeDrivesAandB As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowBalloons As System.Windows.Forms.CheckBox
    Friend WithEvents balloonTimer As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptions))
        Me.picBanner = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkShowBalloons = New System.Windows.Forms.CheckBox()
        Me.lblOpacity = New System.Windows.Forms.Label()
        Me.tbrOpacity = New System.Windows.Forms.TrackBar()
        Me.chkWindowColorTransparent = New System.Windows.Forms.CheckBox()
        Me.btnFontColor = New System.Windows.Forms.Button()
        Me.btnWindowFont = New System.Windows.Forms.Button()
        Me.btnWindowBackgroundColor = New System.Windows.Forms.Button()
        Me.chkTopMost = New System.Windows.Forms.CheckBox()
        Me.chkStartWithWindows = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.windowColorDialog = New System.Windows.Forms.ColorDialog()
        Me.fontDialog = New System.Windows.Forms.FontDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkExcludeDrivesAandB = New System.Windows.Forms.CheckBox()
        Me.chkDisplayCDRomDrivesInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayRemovableDrivesInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayUptime = New System.Windows.Forms.CheckBox()
        Me.chkDisplayNetworkInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayCPUInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayHardDrivesInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayPagingFileInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayMemoryInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayOwnerInfo = New System.Windows.Forms.CheckBox()
        Me.chkDisplayOSInfo = New System.Windows.Forms.CheckBox()
        Me.fontColorDialog = New System.Windows.Forms.ColorDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbnGigabytes = New System.Windows.Forms.RadioButton()
        Me.rbnMegabytes = New System.Windows.Forms.RadioButton()
        Me.rbnKilobytes = New System.Windows.Forms.RadioButton()
        Me.rbnBytes = New System.Windows.Forms.RadioButton()
        Me.balloonTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'picBanner
        '
        Me.picBanner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.picBanner.Location = New System.Drawing.Point(0, 0)
        Me.picBanner.Name = "picBanner"
        Me.picBanner.Size = New System.Drawing.Size(490, 50)
        Me.picBanner.TabIndex = 3
        Me.picBanner.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkShowBalloons)
        Me.GroupBox1.Controls.Add(Me.lblOpacity)
        Me.GroupBox1.Controls.Add(Me.tbrOpacity)
        Me.GroupBox1.Controls.Add(Me.chkWindowColorTransparent)
        Me.GroupBox1.Controls.Add(Me.btnFontColor)
        Me.GroupBox1.Controls.Add(Me.btnWindowFont)
        Me.GroupBox1.Controls.Add(Me.btnWindowBackgroundColor)
        Me.GroupBox1.Controls.Add(Me.chkTopMost)
        Me.GroupBox1.Controls.Add(Me.chkStartWithWindows)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(4, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(482, 216)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Display Options:"
        '
        'chkShowBalloons
        '
        Me.chkShowBalloons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowBalloons.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowBalloons.Location = New System.Drawing.Point(8, 104)
        Me.chkShowBalloons.Name = "chkShowBalloons"
        Me.chkShowBalloons.Size = New System.Drawing.Size(468, 23)
        Me.chkShowBalloons.TabIndex = 8
        Me.chkShowBalloons.Text = "Use balloon tips to show help and information while using the application."
        '
        'lblOpacity
        '
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.Location = New System.Drawing.Point(180, 132)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(143, 17)
        Me.lblOpacity.TabIndex = 7
        Me.lblOpacity.Text = "Window Opacity: 100 %"
        '
        'tbrOpacity
        '
        Me.tbrOpacity.AutoSize = False
        Me.tbrOpacity.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.tbrOpacity.Location = New System.Drawing.Point(180, 152)
        Me.tbrOpacity.Maximum = 100
        Me.tbrOpacity.Name = "tbrOpacity"
        Me.tbrOpacity.Size = New System.Drawing.Size(144, 20)
        Me.tbrOpacity.TabIndex = 6
        Me.tbrOpacity.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'chkWindowColorTransparent
        '
        Me.chkWindowColorTransparent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkWindowColorTransparent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkWindowColorTransparent.Location = New System.Drawing.Point(8, 76)
        Me.chkWindowColorTransparent.Name = "chkWindowColorTransparent"
        Me.chkWindowColorTransparent.Size = New System.Drawing.Size(468, 23)
        Me.chkWindowColorTransparent.TabIndex = 5
        Me.chkWindowColorTransparent.Text = "Window color must be transparent"
        '
        'btnFontColor
        '
        Me.btnFontColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFontColor.Location = New System.Drawing.Point(8, 188)
        Me.btnFontColor.Name = "btnFontColor"
        Me.btnFontColor.Size = New System.Drawing.Size(100, 23)
        Me.btnFontColor.TabIndex = 4
        Me.btnFontColor.Text = "Font Color"
        '
        'btnWindowFont
        '
        Me.btnWindowFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWindowFont.Location = New System.Drawing.Point(8, 160)
        Me.btnWindowFont.Name = "btnWindowFont"
        Me.btnWindowFont.Size = New System.Drawing.Size(100, 23)
        Me.btnWindowFont.TabIndex = 3
        Me.btnWindowFont.Text = "Window Font"
        '
        'btnWindowBackgroundColor
        '
        Me.btnWindowBackgroundColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWindowBackgroundColor.Location = New System.Drawing.Point(8, 132)
        Me.btnWindowBackgroundColor.Name = "btnWindowBackgroundColor"
        Me.btnWindowBackgroundColor.Size = New System.Drawing.Size(100, 23)
        Me.btnWindowBackgroundColor.TabIndex = 2
        Me.btnWindowBackgroundColor.Text = "Window Color"
        '
        'chkTopMost
        '
        Me.chkTopMost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTopMost.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTopMost.Location = New System.Drawing.Point(8, 48)
        Me.chkTopMost.Name = "chkTopMost"
        Me.chkTopMost.Size = New System.Drawing.Size(468, 23)
        Me.chkTopMost.TabIndex = 1
        Me.chkTopMost.Text = "Keep PCSummarizer 2005 on top of other windows"
        '
        'chkStartWithWindows
        '
        Me.chkStartWithWindows.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkStartWithWindows.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkStartWithWindows.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStartWithWindows.Location = New System.Drawing.Point(8, 20)
        Me.chkStartWithWindows.Name = "chkStartWithWindows"
        Me.chkStartWithWindows.Size = New System.Drawing.Size(468, 23)
        Me.chkStartWithWindows.TabIndex = 0
        Me.chkStartWithWindows.Text = "Start PCSummarizer 2005 when Windows starts"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(406, 420)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'windowColorDialog
        '
        Me.windowColorDialog.AnyColor = True
        Me.windowColorDialog.FullOpen = True
        '
        'fontDialog
        '
        Me.fontDialog.FontMustExist = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(4, 272)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 140)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Information To Display:"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.chkExcludeDrivesAandB)
        Me.Panel1.Controls.Add(Me.chkDisplayCDRomDrivesInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayRemovableDrivesInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayUptime)
        Me.Panel1.Controls.Add(Me.chkDisplayNetworkInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayCPUInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayHardDrivesInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayPagingFileInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayMemoryInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayOwnerInfo)
        Me.Panel1.Controls.Add(Me.chkDisplayOSInfo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(284, 120)
        Me.Panel1.TabIndex = 0
        '
        'chkExcludeDrivesAandB
        '
        Me.chkExcludeDrivesAandB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkExcludeDrivesAandB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkExcludeDrivesAandB.Location = New System.Drawing.Point(20, 232)
        Me.chkExcludeDrivesAandB.Name = "chkExcludeDrivesAandB"
        Me.chkExcludeDrivesAandB.Size = New System.Drawing.Size(244, 23)
        Me.chkExcludeDrivesAandB.TabIndex = 20
        Me.chkExcludeDrivesAandB.Text = "Exclude Drives A:\ and B:\"
        '
        'chkDisplayCDRomDrivesInfo
        '
        Me.chkDisplayCDRomDrivesInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayCDRomDrivesInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayCDRomDrivesInfo.Location = New System.Drawing.Point(4, 176)
        Me.chkDisplayCDRomDrivesInfo.Name = "chkDisplayCDRomDrivesInfo"
        Me.chkDisplayCDRomDrivesInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayCDRomDrivesInfo.TabIndex = 19
        Me.chkDisplayCDRomDrivesInfo.Text = "Display CD-Rom Drives Information"
        '
        'chkDisplayRemovableDrivesInfo
        '
        Me.chkDisplayRemovableDrivesInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayRemovableDrivesInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayRemovableDrivesInfo.Location = New System.Drawing.Point(4, 204)
        Me.chkDisplayRemovableDrivesInfo.Name = "chkDisplayRemovableDrivesInfo"
        Me.chkDisplayRemovableDrivesInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayRemovableDrivesInfo.TabIndex = 18
        Me.chkDisplayRemovableDrivesInfo.Text = "Display Removable Drives Information"
        '
        'chkDisplayUptime
        '
        Me.chkDisplayUptime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayUptime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayUptime.Location = New System.Drawing.Point(4, 64)
        Me.chkDisplayUptime.Name = "chkDisplayUptime"
        Me.chkDisplayUptime.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayUptime.TabIndex = 17
        Me.chkDisplayUptime.Text = "Display System Uptime"
        '
        'chkDisplayNetworkInfo
        '
        Me.chkDisplayNetworkInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayNetworkInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayNetworkInfo.Location = New System.Drawing.Point(4, 260)
        Me.chkDisplayNetworkInfo.Name = "chkDisplayNetworkInfo"
        Me.chkDisplayNetworkInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayNetworkInfo.TabIndex = 16
        Me.chkDisplayNetworkInfo.Text = "Display Network Information"
        '
        'chkDisplayCPUInfo
        '
        Me.chkDisplayCPUInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayCPUInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayCPUInfo.Location = New System.Drawing.Point(4, 288)
        Me.chkDisplayCPUInfo.Name = "chkDisplayCPUInfo"
        Me.chkDisplayCPUInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayCPUInfo.TabIndex = 15
        Me.chkDisplayCPUInfo.Text = "Display CPU Information"
        '
        'chkDisplayHardDrivesInfo
        '
        Me.chkDisplayHardDrivesInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayHardDrivesInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayHardDrivesInfo.Location = New System.Drawing.Point(4, 148)
        Me.chkDisplayHardDrivesInfo.Name = "chkDisplayHardDrivesInfo"
        Me.chkDisplayHardDrivesInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayHardDrivesInfo.TabIndex = 14
        Me.chkDisplayHardDrivesInfo.Text = "Display Hard Drives Information"
        '
        'chkDisplayPagingFileInfo
        '
        Me.chkDisplayPagingFileInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayPagingFileInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayPagingFileInfo.Location = New System.Drawing.Point(4, 120)
        Me.chkDisplayPagingFileInfo.Name = "chkDisplayPagingFileInfo"
        Me.chkDisplayPagingFileInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayPagingFileInfo.TabIndex = 13
        Me.chkDisplayPagingFileInfo.Text = "Display Paging File Information"
        '
        'chkDisplayMemoryInfo
        '
        Me.chkDisplayMemoryInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayMemoryInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayMemoryInfo.Location = New System.Drawing.Point(4, 92)
        Me.chkDisplayMemoryInfo.Name = "chkDisplayMemoryInfo"
        Me.chkDisplayMemoryInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayMemoryInfo.TabIndex = 12
        Me.chkDisplayMemoryInfo.Text = "Display Memory Information"
        '
        'chkDisplayOwnerInfo
        '
        Me.chkDisplayOwnerInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayOwnerInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayOwnerInfo.Location = New System.Drawing.Point(4, 36)
        Me.chkDisplayOwnerInfo.Name = "chkDisplayOwnerInfo"
        Me.chkDisplayOwnerInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayOwnerInfo.TabIndex = 11
        Me.chkDisplayOwnerInfo.Text = "Display Owner Information"
        '
        'chkDisplayOSInfo
        '
        Me.chkDisplayOSInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDisplayOSInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayOSInfo.Location = New System.Drawing.Point(4, 8)
        Me.chkDisplayOSInfo.Name = "chkDisplayOSInfo"
        Me.chkDisplayOSInfo.Size = New System.Drawing.Size(260, 23)
        Me.chkDisplayOSInfo.TabIndex = 10
        Me.chkDisplayOSInfo.Text = "Display Windows Information"
        '
        'fontColorDialog
        '
        Me.fontColorDialog.AnyColor = True
        Me.fontColorDialog.FullOpen = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.rbnGigabytes)
        Me.GroupBox3.Controls.Add(Me.rbnMegabytes)
        Me.GroupBox3.Controls.Add(Me.rbnKilobytes)
        Me.GroupBox3.Controls.Add(Me.rbnBytes)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(302, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(184, 140)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Display Size In:"
        '
        'rbnGigabytes
        '
        Me.rbnGigabytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnGigabytes.Location = New System.Drawing.Point(8, 108)
        Me.rbnGigabytes.Name = "rbnGigabytes"
        Me.rbnGigabytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnGigabytes.TabIndex = 3
        Me.rbnGigabytes.Text = "Gigabytes (GB)"
        '
        'rbnMegabytes
        '
        Me.rbnMegabytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnMegabytes.Location = New System.Drawing.Point(8, 80)
        Me.rbnMegabytes.Name = "rbnMegabytes"
        Me.rbnMegabytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnMegabytes.TabIndex = 2
        Me.rbnMegabytes.Text = "Megabytes (MB)"
        '
        'rbnKilobytes
        '
        Me.rbnKilobytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnKilobytes.Location = New System.Drawing.Point(8, 52)
        Me.rbnKilobytes.Name = "rbnKilobytes"
        Me.rbnKilobytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnKilobytes.TabIndex = 1
        Me.rbnKilobytes.Text = "Kilobytes (KB)"
        '
        'rbnBytes
        '
        Me.rbnBytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnBytes.Location = New System.Drawing.Point(8, 24)
        Me.rbnBytes.Name = "rbnBytes"
        Me.rbnBytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnBytes.TabIndex = 0
        Me.rbnBytes.Text = "Bytes"
        '
        'balloonTimer
        '
        Me.balloonTimer.Interval = 2000
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(490, 452)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.picBanner)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PCSummarizer 2005"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
