Partial Class frmProfile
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

    Friend WithEvents lblProcessID As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblWindowTitle As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbrOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents lblProcessPriority As System.Windows.Forms.Label
    Friend WithEvents lblThreadCount As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblRunningTime As System.Windows.Forms.Label
    Friend WithEvents lblAverageCPUUsage As System.Windows.Forms.Label
    Friend WithEvents timer As System.Windows.Forms.Timer
    Friend WithEvents lblHandleCount As System.Windows.Forms.Label
    Friend WithEvents lblProcessStatus As System.Windows.Forms.Label
    Friend WithEvents chkTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents lblMemoryUsage As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents balloonTimer As System.Windows.Forms.Timer
    Friend WithEvents cpuProfile As TormeRix.PCSummarizer2005.CPUProfile

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProfile))
        Me.timer = New System.Windows.Forms.Timer(Me.components)
        Me.lblMemoryUsage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cpuProfile = New TormeRix.PCSummarizer2005.CPUProfile()
        Me.lblProcessStatus = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblRunningTime = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblProcessPriority = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblProcessID = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblThreadCount = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblHandleCount = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblOpacity = New System.Windows.Forms.Label()
        Me.tbrOpacity = New System.Windows.Forms.TrackBar()
        Me.chkTopMost = New System.Windows.Forms.CheckBox()
        Me.lblWindowTitle = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.balloonTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAverageCPUUsage = New System.Windows.Forms.Label()
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timer
        '
        Me.timer.Enabled = True
        Me.timer.Interval = 1000
        '
        'lblMemoryUsage
        '
        Me.lblMemoryUsage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMemoryUsage.AutoSize = True
        Me.lblMemoryUsage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMemoryUsage.Location = New System.Drawing.Point(132, 68)
        Me.lblMemoryUsage.Name = "lblMemoryUsage"
        Me.lblMemoryUsage.Size = New System.Drawing.Size(49, 17)
        Me.lblMemoryUsage.TabIndex = 1
        Me.lblMemoryUsage.Text = "0.00 KB"
        Me.lblMemoryUsage.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(132, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Memory Usage:"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(400, 364)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 24)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.Blue
        Me.lblHeader.Location = New System.Drawing.Point(4, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(139, 17)
        Me.lblHeader.TabIndex = 9
        Me.lblHeader.Text = "Process Information:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(4, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Process CPU Usage:"
        '
        'cpuProfile
        '
        Me.cpuProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cpuProfile.Location = New System.Drawing.Point(6, 144)
        Me.cpuProfile.Name = "cpuProfile"
        Me.cpuProfile.Size = New System.Drawing.Size(458, 184)
        Me.cpuProfile.TabIndex = 11
        '
        'lblProcessStatus
        '
        Me.lblProcessStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcessStatus.AutoSize = True
        Me.lblProcessStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblProcessStatus.Location = New System.Drawing.Point(244, 28)
        Me.lblProcessStatus.Name = "lblProcessStatus"
        Me.lblProcessStatus.Size = New System.Drawing.Size(63, 17)
        Me.lblProcessStatus.TabIndex = 13
        Me.lblProcessStatus.Text = "Running..."
        Me.lblProcessStatus.UseMnemonic = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(244, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Process Status:"
        '
        'lblRunningTime
        '
        Me.lblRunningTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRunningTime.AutoSize = True
        Me.lblRunningTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRunningTime.Location = New System.Drawing.Point(356, 28)
        Me.lblRunningTime.Name = "lblRunningTime"
        Me.lblRunningTime.Size = New System.Drawing.Size(58, 17)
        Me.lblRunningTime.TabIndex = 15
        Me.lblRunningTime.Text = "00:00:00"
        Me.lblRunningTime.UseMnemonic = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(356, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Running Time:"
        '
        'lblProcessPriority
        '
        Me.lblProcessPriority.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcessPriority.AutoSize = True
        Me.lblProcessPriority.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblProcessPriority.Location = New System.Drawing.Point(12, 68)
        Me.lblProcessPriority.Name = "lblProcessPriority"
        Me.lblProcessPriority.Size = New System.Drawing.Size(45, 17)
        Me.lblProcessPriority.TabIndex = 17
        Me.lblProcessPriority.Text = "Normal"
        Me.lblProcessPriority.UseMnemonic = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Process Priority:"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.Location = New System.Drawing.Point(12, 27)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(16, 16)
        Me.picIcon.TabIndex = 18
        Me.picIcon.TabStop = False
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFileName.Location = New System.Drawing.Point(32, 28)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(92, 17)
        Me.lblFileName.TabIndex = 20
        Me.lblFileName.UseMnemonic = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 17)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "File Name:"
        '
        'lblProcessID
        '
        Me.lblProcessID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcessID.AutoSize = True
        Me.lblProcessID.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblProcessID.Location = New System.Drawing.Point(132, 28)
        Me.lblProcessID.Name = "lblProcessID"
        Me.lblProcessID.Size = New System.Drawing.Size(11, 17)
        Me.lblProcessID.TabIndex = 22
        Me.lblProcessID.Text = "0"
        Me.lblProcessID.UseMnemonic = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(132, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 17)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Process ID:"
        '
        'lblThreadCount
        '
        Me.lblThreadCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblThreadCount.AutoSize = True
        Me.lblThreadCount.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblThreadCount.Location = New System.Drawing.Point(244, 68)
        Me.lblThreadCount.Name = "lblThreadCount"
        Me.lblThreadCount.Size = New System.Drawing.Size(11, 17)
        Me.lblThreadCount.TabIndex = 24
        Me.lblThreadCount.Text = "0"
        Me.lblThreadCount.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(244, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 17)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Thread Count:"
        '
        'lblHandleCount
        '
        Me.lblHandleCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHandleCount.AutoSize = True
        Me.lblHandleCount.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHandleCount.Location = New System.Drawing.Point(356, 68)
        Me.lblHandleCount.Name = "lblHandleCount"
        Me.lblHandleCount.Size = New System.Drawing.Size(11, 17)
        Me.lblHandleCount.TabIndex = 26
        Me.lblHandleCount.Text = "0"
        Me.lblHandleCount.UseMnemonic = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(356, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 17)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Handle Count:"
        '
        'lblOpacity
        '
        Me.lblOpacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.Location = New System.Drawing.Point(8, 356)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(143, 17)
        Me.lblOpacity.TabIndex = 28
        Me.lblOpacity.Text = "Window Opacity: 100 %"
        '
        'tbrOpacity
        '
        Me.tbrOpacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbrOpacity.AutoSize = False
        Me.tbrOpacity.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.tbrOpacity.Location = New System.Drawing.Point(8, 376)
        Me.tbrOpacity.Maximum = 100
        Me.tbrOpacity.Name = "tbrOpacity"
        Me.tbrOpacity.Size = New System.Drawing.Size(144, 20)
        Me.tbrOpacity.TabIndex = 27
        Me.tbrOpacity.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'chkTopMost
        '
        Me.chkTopMost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTopMost.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTopMost.Location = New System.Drawing.Point(160, 356)
        Me.chkTopMost.Name = "chkTopMost"
        Me.chkTopMost.Size = New System.Drawing.Size(152, 40)
        Me.chkTopMost.TabIndex = 29
        Me.chkTopMost.Text = "Keep This Window On Top Of Others"
        Me.chkTopMost.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWindowTitle
        '
        Me.lblWindowTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWindowTitle.Location = New System.Drawing.Point(12, 108)
        Me.lblWindowTitle.Name = "lblWindowTitle"
        Me.lblWindowTitle.Size = New System.Drawing.Size(448, 16)
        Me.lblWindowTitle.TabIndex = 31
        Me.lblWindowTitle.Text = "No Title"
        Me.lblWindowTitle.UseMnemonic = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 17)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Window Title:"
        '
        'balloonTimer
        '
        Me.balloonTimer.Interval = 2000
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(152, 320)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 17)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Average CPU usage:"
        '
        'lblAverageCPUUsage
        '
        Me.lblAverageCPUUsage.AutoSize = True
        Me.lblAverageCPUUsage.Location = New System.Drawing.Point(288, 320)
        Me.lblAverageCPUUsage.Name = "lblAverageCPUUsage"
        Me.lblAverageCPUUsage.Size = New System.Drawing.Size(46, 17)
        Me.lblAverageCPUUsage.TabIndex = 33
        Me.lblAverageCPUUsage.Text = "0.00 %"
        '
        'frmProfile
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(470, 400)
        Me.Controls.Add(Me.lblAverageCPUUsage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.lblWindowTitle)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblOpacity)
        Me.Controls.Add(Me.chkTopMost)
        Me.Controls.Add(Me.tbrOpacity)
        Me.Controls.Add(Me.lblHandleCount)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblThreadCount)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblProcessID)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblProcessPriority)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblRunningTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblProcessStatus)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblMemoryUsage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.cpuProfile)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblFileName)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmProfile"
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
