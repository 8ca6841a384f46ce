Partial Class frmMain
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

	Friend WithEvents notifyIcon As System.Windows.Forms.NotifyIcon
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAlwaysOnTop As System.Windows.Forms.MenuItem
	Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
	Friend WithEvents timer As System.Windows.Forms.Timer
	Friend WithEvents mnuSep1 As System.Windows.Forms.MenuItem
	Friend WithEvents contextMenuMain As System.Windows.Forms.ContextMenu
	Friend WithEvents tvwMain As System.Windows.Forms.TreeView
	Friend WithEvents timerCheckDevices As System.Windows.Forms.Timer
	Friend WithEvents picBanner As System.Windows.Forms.PictureBox
	Friend WithEvents mnuWindows As System.Windows.Forms.MenuItem
	Friend WithEvents mnuShutdown As System.Windows.Forms.MenuItem
	Friend WithEvents mnuShutdownNormal As System.Windows.Forms.MenuItem
	Friend WithEvents mnuShutdownForce As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRestart As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRestartNormal As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRestartForce As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLogOff As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLogOffNormal As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLogOffForce As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSep2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuProfile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuKill As System.Windows.Forms.MenuItem
	Friend WithEvents mnuConfigurationWizard As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.notifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.contextMenuMain = New System.Windows.Forms.ContextMenu
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuConfigurationWizard = New System.Windows.Forms.MenuItem
        Me.mnuAlwaysOnTop = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuProfile = New System.Windows.Forms.MenuItem
        Me.mnuKill = New System.Windows.Forms.MenuItem
        Me.mnuWindows = New System.Windows.Forms.MenuItem
        Me.mnuShutdown = New System.Windows.Forms.MenuItem
        Me.mnuShutdownNormal = New System.Windows.Forms.MenuItem
        Me.mnuShutdownForce = New System.Windows.Forms.MenuItem
        Me.mnuRestart = New System.Windows.Forms.MenuItem
        Me.mnuRestartNormal = New System.Windows.Forms.MenuItem
        Me.mnuRestartForce = New System.Windows.Forms.MenuItem
        Me.mnuLogOff = New System.Windows.Forms.MenuItem
        Me.mnuLogOffNormal = New System.Windows.Forms.MenuItem
        Me.mnuLogOffForce = New System.Windows.Forms.MenuItem
        Me.mnuSep2 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.mnuSep1 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.timer = New System.Windows.Forms.Timer(Me.components)
        Me.tvwMain = New System.Windows.Forms.TreeView
        Me.timerCheckDevices = New System.Windows.Forms.Timer(Me.components)
        Me.picBanner = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'notifyIcon
        '
        Me.notifyIcon.ContextMenu = Me.contextMenuMain
        Me.notifyIcon.Icon = CType(resources.GetObject("notifyIcon.Icon"), System.Drawing.Icon)
        Me.notifyIcon.Text = "PCSummarizer 2005"
        Me.notifyIcon.Visible = True
        '
        'contextMenuMain
        '
        Me.contextMenuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptions, Me.mnuConfigurationWizard, Me.mnuAlwaysOnTop, Me.MenuItem1, Me.mnuProfile, Me.mnuKill, Me.mnuWindows, Me.mnuSep2, Me.mnuHelp, Me.mnuAbout, Me.mnuSep1, Me.mnuExit})
        '
        'mnuOptions
        '
        Me.mnuOptions.DefaultItem = True
        Me.mnuOptions.Index = 0
        Me.mnuOptions.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftO
        Me.mnuOptions.Text = "Options"
        '
        'mnuConfigurationWizard
        '
        Me.mnuConfigurationWizard.Index = 1
        Me.mnuConfigurationWizard.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftW
        Me.mnuConfigurationWizard.Text = "Configuration Wizard"
        '
        'mnuAlwaysOnTop
        '
        Me.mnuAlwaysOnTop.Index = 2
        Me.mnuAlwaysOnTop.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftT
        Me.mnuAlwaysOnTop.Text = "Always On Top"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'mnuProfile
        '
        Me.mnuProfile.Index = 4
        Me.mnuProfile.Text = "Profile a Process"
        '
        'mnuKill
        '
        Me.mnuKill.Index = 5
        Me.mnuKill.Text = "Kill a Process"
        '
        'mnuWindows
        '
        Me.mnuWindows.Index = 6
        Me.mnuWindows.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShutdown, Me.mnuRestart, Me.mnuLogOff})
        Me.mnuWindows.Text = "Windows"
        '
        'mnuShutdown
        '
        Me.mnuShutdown.Index = 0
        Me.mnuShutdown.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShutdownNormal, Me.mnuShutdownForce})
        Me.mnuShutdown.Text = "Shutdown"
        '
        'mnuShutdownNormal
        '
        Me.mnuShutdownNormal.Index = 0
        Me.mnuShutdownNormal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.mnuShutdownNormal.Text = "Normal"
        '
        'mnuShutdownForce
        '
        Me.mnuShutdownForce.Index = 1
        Me.mnuShutdownForce.Text = "Force"
        '
        'mnuRestart
        '
        Me.mnuRestart.Index = 1
        Me.mnuRestart.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRestartNormal, Me.mnuRestartForce})
        Me.mnuRestart.Text = "Restart"
        '
        'mnuRestartNormal
        '
        Me.mnuRestartNormal.Index = 0
        Me.mnuRestartNormal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftR
        Me.mnuRestartNormal.Text = "Normal"
        '
        'mnuRestartForce
        '
        Me.mnuRestartForce.Index = 1
        Me.mnuRestartForce.Text = "Force"
        '
        'mnuLogOff
        '
        Me.mnuLogOff.Index = 2
        Me.mnuLogOff.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLogOffNormal, Me.mnuLogOffForce})
        Me.mnuLogOff.Text = "Log Off"
        '
        'mnuLogOffNormal
        '
        Me.mnuLogOffNormal.Index = 0
        Me.mnuLogOffNormal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftL
        Me.mnuLogOffNormal.Text = "Normal"
        '
        'mnuLogOffForce
        '
        Me.mnuLogOffForce.Index = 1
        Me.mnuLogOffForce.Text = "Force"
        '
        'mnuSep2
        '
        Me.mnuSep2.Index = 7
        Me.mnuSep2.Text = "-"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 8
        Me.mnuHelp.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftH
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 9
        Me.mnuAbout.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftA
        Me.mnuAbout.Text = "About PCSummarizer 2005"
        '
        'mnuSep1
        '
        Me.mnuSep1.Index = 10
        Me.mnuSep1.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 11
        Me.mnuExit.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE
        Me.mnuExit.Text = "Exit"
        '
        'timer
        '
        Me.timer.Interval = 1000
        '
        'tvwMain
        '
        Me.tvwMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwMain.FullRowSelect = True
        Me.tvwMain.ImageIndex = -1
        Me.tvwMain.Location = New System.Drawing.Point(0, 20)
        Me.tvwMain.Name = "tvwMain"
        Me.tvwMain.Scrollable = False
        Me.tvwMain.SelectedImageIndex = -1
        Me.tvwMain.Size = New System.Drawing.Size(344, 304)
        Me.tvwMain.TabIndex = 0
        '
        'timerCheckDevices
        '
        Me.timerCheckDevices.Interval = 2500
        '
        'picBanner
        '
        Me.picBanner.ContextMenu = Me.contextMenuMain
        Me.picBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.picBanner.Location = New System.Drawing.Point(0, 0)
        Me.picBanner.Name = "picBanner"
        Me.picBanner.Size = New System.Drawing.Size(344, 20)
        Me.picBanner.TabIndex = 1
        Me.picBanner.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(344, 324)
        Me.Controls.Add(Me.tvwMain)
        Me.Controls.Add(Me.picBanner)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PCSummarizer 2005"
        Me.TransparencyKey = System.Drawing.Color.Bisque
        Me.ResumeLayout(False)

    End Sub

End Class
