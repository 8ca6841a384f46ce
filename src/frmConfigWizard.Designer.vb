Partial Class frmConfigWizard
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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

    Friend WithEvents picBanner As System.Windows.Forms.PictureBox
    Friend WithEvents grpStep1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep1Next As System.Windows.Forms.Button
    Friend WithEvents btnStep1Popular As System.Windows.Forms.Button
    Friend WithEvents grpStep2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep2Next As System.Windows.Forms.Button
    Friend WithEvents btnStep2Back As System.Windows.Forms.Button
    Friend WithEvents rbnGigabytes As System.Windows.Forms.RadioButton
    Friend WithEvents rbnMegabytes As System.Windows.Forms.RadioButton
    Friend WithEvents rbnKilobytes As System.Windows.Forms.RadioButton
    Friend WithEvents rbnBytes As System.Windows.Forms.RadioButton
    Friend WithEvents grpStep3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep3Back As System.Windows.Forms.Button
    Friend WithEvents btnStep3Next As System.Windows.Forms.Button
    Friend WithEvents chkBalloonTips As System.Windows.Forms.CheckBox
    Friend WithEvents grpStep4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisplayWindowsInformation As System.Windows.Forms.CheckBox
    Friend WithEvents btnStep4Back As System.Windows.Forms.Button
    Friend WithEvents btnStep4Next As System.Windows.Forms.Button
    Friend WithEvents grpStep5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisplayOwnerInformation As System.Windows.Forms.CheckBox
    Friend WithEvents btnStep5Back As System.Windows.Forms.Button
    Friend WithEvents btnStep5Next As System.Windows.Forms.Button
    Friend WithEvents grpStep6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep6Back As System.Windows.Forms.Button
    Friend WithEvents chkDisplaySystemUptime As System.Windows.Forms.CheckBox
    Friend WithEvents btnStep6Next As System.Windows.Forms.Button
    Friend WithEvents grpStep7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisplayMemoryInformation As System.Windows.Forms.CheckBox
    Friend WithEvents btnStep7Back As System.Windows.Forms.Button
    Friend WithEvents btnStep7Next As System.Windows.Forms.Button
    Friend WithEvents grpStep8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisplayPagingFileInformation As System.Windows.Forms.CheckBox
    Friend WithEvents btnStep8Back As System.Windows.Forms.Button
    Friend WithEvents btnStep8Next As System.Windows.Forms.Button
    Friend WithEvents grpStep9 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisplayHardDrivesInformation As System.Windows.Forms.CheckBox
    Friend WithEvents btnStep9Back As System.Windows.Forms.Button
    Friend WithEvents btnStep9Next As System.Windows.Forms.Button
    Friend WithEvents grpStep10 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep10Back As System.Windows.Forms.Button
    Friend WithEvents btnStep10Next As System.Windows.Forms.Button
    Friend WithEvents chkDisplayCDRomDrivesInformation As System.Windows.Forms.CheckBox
    Friend WithEvents grpStep11 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep11Back As System.Windows.Forms.Button
    Friend WithEvents btnStep11Next As System.Windows.Forms.Button
    Friend WithEvents chkDisplayRemovableDrivesInformation As System.Windows.Forms.CheckBox
    Friend WithEvents grpStep12 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep12Back As System.Windows.Forms.Button
    Friend WithEvents btnStep12Next As System.Windows.Forms.Button
    Friend WithEvents chkDisplayNetworkInformation As System.Windows.Forms.CheckBox
    Friend WithEvents grpStep13 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep13Back As System.Windows.Forms.Button
    Friend WithEvents btnStep13Next As System.Windows.Forms.Button
    Friend WithEvents chkDisplayCPUInformation As System.Windows.Forms.CheckBox
    Friend WithEvents grpStep14 As System.Windows.Forms.GroupBox
    Friend WithEvents btnStep14Back As System.Windows.Forms.Button
    Friend WithEvents btnStep14Next As System.Windows.Forms.Button
    Friend WithEvents lblOpacity As System.Windows.Forms.Label
    Friend WithEvents tbrOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents lblSizes As System.Windows.Forms.Label
    Friend WithEvents lblBalloonTips As System.Windows.Forms.Label
    Friend WithEvents lblWindowsInformation As System.Windows.Forms.Label
    Friend WithEvents lblOwnerInformation As System.Windows.Forms.Label
    Friend WithEvents lblSystemUptime As System.Windows.Forms.Label
    Friend WithEvents lblMemoryInformation As System.Windows.Forms.Label
    Friend WithEvents lblPagingFileInformation As System.Windows.Forms.Label
    Friend WithEvents lblHardDrivesInformation As System.Windows.Forms.Label
    Friend WithEvents lblCDRomDrivesInformation As System.Windows.Forms.Label
    Friend WithEvents lblRemovableDrivesInformation As System.Windows.Forms.Label
    Friend WithEvents lblNetworkInformation As System.Windows.Forms.Label
    Friend WithEvents lblCPUInformation As System.Windows.Forms.Label
    Friend WithEvents lblWindowOpacity As System.Windows.Forms.Label
    Friend WithEvents lblWelcome As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConfigWizard))
        Me.picBanner = New System.Windows.Forms.PictureBox
        Me.grpStep1 = New System.Windows.Forms.GroupBox
        Me.lblWelcome = New System.Windows.Forms.Label
        Me.btnStep1Popular = New System.Windows.Forms.Button
        Me.btnStep1Next = New System.Windows.Forms.Button
        Me.grpStep2 = New System.Windows.Forms.GroupBox
        Me.rbnGigabytes = New System.Windows.Forms.RadioButton
        Me.rbnMegabytes = New System.Windows.Forms.RadioButton
        Me.rbnKilobytes = New System.Windows.Forms.RadioButton
        Me.rbnBytes = New System.Windows.Forms.RadioButton
        Me.btnStep2Back = New System.Windows.Forms.Button
        Me.lblSizes = New System.Windows.Forms.Label
        Me.btnStep2Next = New System.Windows.Forms.Button
        Me.grpStep3 = New System.Windows.Forms.GroupBox
        Me.chkBalloonTips = New System.Windows.Forms.CheckBox
        Me.btnStep3Back = New System.Windows.Forms.Button
        Me.lblBalloonTips = New System.Windows.Forms.Label
        Me.btnStep3Next = New System.Windows.Forms.Button
        Me.grpStep4 = New System.Windows.Forms.GroupBox
        Me.chkDisplayWindowsInformation = New System.Windows.Forms.CheckBox
        Me.btnStep4Back = New System.Windows.Forms.Button
        Me.lblWindowsInformation = New System.Windows.Forms.Label
        Me.btnStep4Next = New System.Windows.Forms.Button
        Me.grpStep5 = New System.Windows.Forms.GroupBox
        Me.chkDisplayOwnerInformation = New System.Windows.Forms.CheckBox
        Me.btnStep5Back = New System.Windows.Forms.Button
        Me.lblOwnerInformation = New System.Windows.Forms.Label
        Me.btnStep5Next = New System.Windows.Forms.Button
        Me.grpStep6 = New System.Windows.Forms.GroupBox
        Me.chkDisplaySystemUptime = New System.Windows.Forms.CheckBox
        Me.btnStep6Back = New System.Windows.Forms.Button
        Me.lblSystemUptime = New System.Windows.Forms.Label
        Me.btnStep6Next = New System.Windows.Forms.Button
        Me.grpStep7 = New System.Windows.Forms.GroupBox
        Me.chkDisplayMemoryInformation = New System.Windows.Forms.CheckBox
        Me.btnStep7Back = New System.Windows.Forms.Button
        Me.lblMemoryInformation = New System.Windows.Forms.Label
        Me.btnStep7Next = New System.Windows.Forms.Button
        Me.grpStep8 = New System.Windows.Forms.GroupBox
        Me.chkDisplayPagingFileInformation = New System.Windows.Forms.CheckBox
        Me.btnStep8Back = New System.Windows.Forms.Button
        Me.lblPagingFileInformation = New System.Windows.Forms.Label
        Me.btnStep8Next = New System.Windows.Forms.Button
        Me.grpStep9 = New System.Windows.Forms.GroupBox
        Me.chkDisplayHardDrivesInformation = New System.Windows.Forms.CheckBox
        Me.btnStep9Back = New System.Windows.Forms.Button
        Me.lblHardDrivesInformation = New System.Windows.Forms.Label
        Me.btnStep9Next = New System.Windows.Forms.Button
        Me.grpStep10 = New System.Windows.Forms.GroupBox
        Me.chkDisplayCDRomDrivesInformation = New System.Windows.Forms.CheckBox
        Me.btnStep10Back = New System.Windows.Forms.Button
        Me.lblCDRomDrivesInformation = New System.Windows.Forms.Label
        Me.btnStep10Next = New System.Windows.Forms.Button
        Me.grpStep11 = New System.Windows.Forms.GroupBox
        Me.chkDisplayRemovableDrivesInformation = New System.Windows.Forms.CheckBox
        Me.btnStep11Back = New System.Windows.Forms.Button
        Me.lblRemovableDrivesInformation = New System.Windows.Forms.Label
        Me.btnStep11Next = New System.Windows.Forms.Button
        Me.grpStep12 = New System.Windows.Forms.GroupBox
        Me.chkDisplayNetworkInformation = New System.Windows.Forms.CheckBox
        Me.btnStep12Back = New System.Windows.Forms.Button
        Me.lblNetworkInformation = New System.Windows.Forms.Label
        Me.btnStep12Next = New System.Windows.Forms.Button
        Me.grpStep13 = New System.Windows.Forms.GroupBox
        Me.chkDisplayCPUInformation = New System.Windows.Forms.CheckBox
        Me.btnStep13Back = New System.Windows.Forms.Button
        Me.lblCPUInformation = New System.Windows.Forms.Label
        Me.btnStep13Next = New System.Windows.Forms.Button
        Me.grpStep14 = New System.Windows.Forms.GroupBox
        Me.lblOpacity = New System.Windows.Forms.Label
        Me.tbrOpacity = New System.Windows.Forms.TrackBar
        Me.btnStep14Back = New System.Windows.Forms.Button
        Me.lblWindowOpacity = New System.Windows.Forms.Label
        Me.btnStep14Next = New System.Windows.Forms.Button
        Me.grpStep1.SuspendLayout()
        Me.grpStep2.SuspendLayout()
        Me.grpStep3.SuspendLayout()
        Me.grpStep4.SuspendLayout()
        Me.grpStep5.SuspendLayout()
        Me.grpStep6.SuspendLayout()
        Me.grpStep7.SuspendLayout()
        Me.grpStep8.SuspendLayout()
        Me.grpStep9.SuspendLayout()
        Me.grpStep10.SuspendLayout()
        Me.grpStep11.SuspendLayout()
        Me.grpStep12.SuspendLayout()
        Me.grpStep13.SuspendLayout()
        Me.grpStep14.SuspendLayout()
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picBanner
        '
        Me.picBanner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.picBanner.Location = New System.Drawing.Point(0, 0)
        Me.picBanner.Name = "picBanner"
        Me.picBanner.Size = New System.Drawing.Size(442, 50)
        Me.picBanner.TabIndex = 3
        Me.picBanner.TabStop = False
        '
        'grpStep1
        '
        Me.grpStep1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep1.Controls.Add(Me.lblWelcome)
        Me.grpStep1.Controls.Add(Me.btnStep1Popular)
        Me.grpStep1.Controls.Add(Me.btnStep1Next)
        Me.grpStep1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep1.Location = New System.Drawing.Point(4, 52)
        Me.grpStep1.Name = "grpStep1"
        Me.grpStep1.Size = New System.Drawing.Size(436, 238)
        Me.grpStep1.TabIndex = 4
        Me.grpStep1.TabStop = False
        Me.grpStep1.Text = "Welcome"
        '
        'lblWelcome
        '
        Me.lblWelcome.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWelcome.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblWelcome.Location = New System.Drawing.Point(12, 28)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(416, 172)
        Me.lblWelcome.TabIndex = 2
        '
        'btnStep1Popular
        '
        Me.btnStep1Popular.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStep1Popular.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep1Popular.Location = New System.Drawing.Point(8, 208)
        Me.btnStep1Popular.Name = "btnStep1Popular"
        Me.btnStep1Popular.Size = New System.Drawing.Size(340, 23)
        Me.btnStep1Popular.TabIndex = 1
        Me.btnStep1Popular.Text = "Apply Most Popular Settings And Exit The Wizard"
        '
        'btnStep1Next
        '
        Me.btnStep1Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep1Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep1Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep1Next.Name = "btnStep1Next"
        Me.btnStep1Next.TabIndex = 0
        Me.btnStep1Next.Text = "Next -->"
        '
        'grpStep2
        '
        Me.grpStep2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep2.Controls.Add(Me.rbnGigabytes)
        Me.grpStep2.Controls.Add(Me.rbnMegabytes)
        Me.grpStep2.Controls.Add(Me.rbnKilobytes)
        Me.grpStep2.Controls.Add(Me.rbnBytes)
        Me.grpStep2.Controls.Add(Me.btnStep2Back)
        Me.grpStep2.Controls.Add(Me.lblSizes)
        Me.grpStep2.Controls.Add(Me.btnStep2Next)
        Me.grpStep2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep2.Location = New System.Drawing.Point(4, 52)
        Me.grpStep2.Name = "grpStep2"
        Me.grpStep2.Size = New System.Drawing.Size(436, 238)
        Me.grpStep2.TabIndex = 5
        Me.grpStep2.TabStop = False
        Me.grpStep2.Text = "Sizes"
        '
        'rbnGigabytes
        '
        Me.rbnGigabytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnGigabytes.Location = New System.Drawing.Point(192, 176)
        Me.rbnGigabytes.Name = "rbnGigabytes"
        Me.rbnGigabytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnGigabytes.TabIndex = 7
        Me.rbnGigabytes.Text = "Gigabytes (GB)"
        '
        'rbnMegabytes
        '
        Me.rbnMegabytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnMegabytes.Location = New System.Drawing.Point(192, 148)
        Me.rbnMegabytes.Name = "rbnMegabytes"
        Me.rbnMegabytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnMegabytes.TabIndex = 6
        Me.rbnMegabytes.TabStop = True
        Me.rbnMegabytes.Text = "Megabytes (MB)"
        '
        'rbnKilobytes
        '
        Me.rbnKilobytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnKilobytes.Location = New System.Drawing.Point(12, 176)
        Me.rbnKilobytes.Name = "rbnKilobytes"
        Me.rbnKilobytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnKilobytes.TabIndex = 5
        Me.rbnKilobytes.Text = "Kilobytes (KB)"
        '
        'rbnBytes
        '
        Me.rbnBytes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbnBytes.Location = New System.Drawing.Point(12, 148)
        Me.rbnBytes.Name = "rbnBytes"
        Me.rbnBytes.Size = New System.Drawing.Size(172, 24)
        Me.rbnBytes.TabIndex = 4
        Me.rbnBytes.Text = "Bytes"
        '
        'btnStep2Back
        '
        Me.btnStep2Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep2Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep2Back.Name = "btnStep2Back"
        Me.btnStep2Back.TabIndex = 3
        Me.btnStep2Back.Text = "<-- Back"
        '
        'lblSizes
        '
        Me.lblSizes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSizes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSizes.Location = New System.Drawing.Point(12, 30)
        Me.lblSizes.Name = "lblSizes"
        Me.lblSizes.Size = New System.Drawing.Size(416, 110)
        Me.lblSizes.TabIndex = 2
        '
        'btnStep2Next
        '
        Me.btnStep2Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep2Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep2Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep2Next.Name = "btnStep2Next"
        Me.btnStep2Next.TabIndex = 0
        Me.btnStep2Next.Text = "Next -->"
        '
        'grpStep3
        '
        Me.grpStep3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep3.Controls.Add(Me.chkBalloonTips)
        Me.grpStep3.Controls.Add(Me.btnStep3Back)
        Me.grpStep3.Controls.Add(Me.lblBalloonTips)
        Me.grpStep3.Controls.Add(Me.btnStep3Next)
        Me.grpStep3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep3.Location = New System.Drawing.Point(4, 52)
        Me.grpStep3.Name = "grpStep3"
        Me.grpStep3.Size = New System.Drawing.Size(436, 238)
        Me.grpStep3.TabIndex = 6
        Me.grpStep3.TabStop = False
        Me.grpStep3.Text = "Balloon Tips"
        '
        'chkBalloonTips
        '
        Me.chkBalloonTips.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBalloonTips.Location = New System.Drawing.Point(12, 176)
        Me.chkBalloonTips.Name = "chkBalloonTips"
        Me.chkBalloonTips.Size = New System.Drawing.Size(416, 24)
        Me.chkBalloonTips.TabIndex = 4
        Me.chkBalloonTips.Text = "Enable balloon tips"
        '
        'btnStep3Back
        '
        Me.btnStep3Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep3Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep3Back.Name = "btnStep3Back"
        Me.btnStep3Back.TabIndex = 3
        Me.btnStep3Back.Text = "<-- Back"
        '
        'lblBalloonTips
        '
        Me.lblBalloonTips.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalloonTips.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBalloonTips.Location = New System.Drawing.Point(12, 28)
        Me.lblBalloonTips.Name = "lblBalloonTips"
        Me.lblBalloonTips.Size = New System.Drawing.Size(416, 140)
        Me.lblBalloonTips.TabIndex = 2
        '
        'btnStep3Next
        '
        Me.btnStep3Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep3Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep3Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep3Next.Name = "btnStep3Next"
        Me.btnStep3Next.TabIndex = 0
        Me.btnStep3Next.Text = "Next -->"
        '
        'grpStep4
        '
        Me.grpStep4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep4.Controls.Add(Me.chkDisplayWindowsInformation)
        Me.grpStep4.Controls.Add(Me.btnStep4Back)
        Me.grpStep4.Controls.Add(Me.lblWindowsInformation)
        Me.grpStep4.Controls.Add(Me.btnStep4Next)
        Me.grpStep4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep4.Location = New System.Drawing.Point(4, 52)
        Me.grpStep4.Name = "grpStep4"
        Me.grpStep4.Size = New System.Drawing.Size(436, 238)
        Me.grpStep4.TabIndex = 7
        Me.grpStep4.TabStop = False
        Me.grpStep4.Text = "Display Windows Information"
        '
        'chkDisplayWindowsInformation
        '
        Me.chkDisplayWindowsInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayWindowsInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayWindowsInformation.Name = "chkDisplayWindowsInformation"
        Me.chkDisplayWindowsInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayWindowsInformation.TabIndex = 4
        Me.chkDisplayWindowsInformation.Text = "Display Windows Information"
        '
        'btnStep4Back
        '
        Me.btnStep4Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep4Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep4Back.Name = "btnStep4Back"
        Me.btnStep4Back.TabIndex = 3
        Me.btnStep4Back.Text = "<-- Back"
        '
        'lblWindowsInformation
        '
        Me.lblWindowsInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWindowsInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblWindowsInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblWindowsInformation.Name = "lblWindowsInformation"
        Me.lblWindowsInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblWindowsInformation.TabIndex = 2
        '
        'btnStep4Next
        '
        Me.btnStep4Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep4Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep4Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep4Next.Name = "btnStep4Next"
        Me.btnStep4Next.TabIndex = 0
        Me.btnStep4Next.Text = "Next -->"
        '
        'grpStep5
        '
        Me.grpStep5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep5.Controls.Add(Me.chkDisplayOwnerInformation)
        Me.grpStep5.Controls.Add(Me.btnStep5Back)
        Me.grpStep5.Controls.Add(Me.lblOwnerInformation)
        Me.grpStep5.Controls.Add(Me.btnStep5Next)
        Me.grpStep5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep5.Location = New System.Drawing.Point(4, 52)
        Me.grpStep5.Name = "grpStep5"
        Me.grpStep5.Size = New System.Drawing.Size(436, 238)
        Me.grpStep5.TabIndex = 8
        Me.grpStep5.TabStop = False
        Me.grpStep5.Text = "Display Owner Information"
        '
        'chkDisplayOwnerInformation
        '
        Me.chkDisplayOwnerInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayOwnerInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayOwnerInformation.Name = "chkDisplayOwnerInformation"
        Me.chkDisplayOwnerInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayOwnerInformation.TabIndex = 4
        Me.chkDisplayOwnerInformation.Text = "Display Owner Information"
        '
        'btnStep5Back
        '
        Me.btnStep5Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep5Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep5Back.Name = "btnStep5Back"
        Me.btnStep5Back.TabIndex = 3
        Me.btnStep5Back.Text = "<-- Back"
        '
        'lblOwnerInformation
        '
        Me.lblOwnerInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOwnerInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblOwnerInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblOwnerInformation.Name = "lblOwnerInformation"
        Me.lblOwnerInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblOwnerInformation.TabIndex = 2
        '
        'btnStep5Next
        '
        Me.btnStep5Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep5Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep5Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep5Next.Name = "btnStep5Next"
        Me.btnStep5Next.TabIndex = 0
        Me.btnStep5Next.Text = "Next -->"
        '
        'grpStep6
        '
        Me.grpStep6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep6.Controls.Add(Me.chkDisplaySystemUptime)
        Me.grpStep6.Controls.Add(Me.btnStep6Back)
        Me.grpStep6.Controls.Add(Me.lblSystemUptime)
        Me.grpStep6.Controls.Add(Me.btnStep6Next)
        Me.grpStep6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep6.Location = New System.Drawing.Point(4, 52)
        Me.grpStep6.Name = "grpStep6"
        Me.grpStep6.Size = New System.Drawing.Size(436, 238)
        Me.grpStep6.TabIndex = 9
        Me.grpStep6.TabStop = False
        Me.grpStep6.Text = "Display System Uptime"
        '
        'chkDisplaySystemUptime
        '
        Me.chkDisplaySystemUptime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplaySystemUptime.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplaySystemUptime.Name = "chkDisplaySystemUptime"
        Me.chkDisplaySystemUptime.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplaySystemUptime.TabIndex = 4
        Me.chkDisplaySystemUptime.Text = "Display System Uptime"
        '
        'btnStep6Back
        '
        Me.btnStep6Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep6Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep6Back.Name = "btnStep6Back"
        Me.btnStep6Back.TabIndex = 3
        Me.btnStep6Back.Text = "<-- Back"
        '
        'lblSystemUptime
        '
        Me.lblSystemUptime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSystemUptime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSystemUptime.Location = New System.Drawing.Point(12, 28)
        Me.lblSystemUptime.Name = "lblSystemUptime"
        Me.lblSystemUptime.Size = New System.Drawing.Size(416, 140)
        Me.lblSystemUptime.TabIndex = 2
        '
        'btnStep6Next
        '
        Me.btnStep6Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep6Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep6Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep6Next.Name = "btnStep6Next"
        Me.btnStep6Next.TabIndex = 0
        Me.btnStep6Next.Text = "Next -->"
        '
        'grpStep7
        '
        Me.grpStep7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep7.Controls.Add(Me.chkDisplayMemoryInformation)
        Me.grpStep7.Controls.Add(Me.btnStep7Back)
        Me.grpStep7.Controls.Add(Me.lblMemoryInformation)
        Me.grpStep7.Controls.Add(Me.btnStep7Next)
        Me.grpStep7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep7.Location = New System.Drawing.Point(4, 52)
        Me.grpStep7.Name = "grpStep7"
        Me.grpStep7.Size = New System.Drawing.Size(436, 238)
        Me.grpStep7.TabIndex = 10
        Me.grpStep7.TabStop = False
        Me.grpStep7.Text = "Display Memory (RAM) Information"
        '
        'chkDisplayMemoryInformation
        '
        Me.chkDisplayMemoryInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayMemoryInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayMemoryInformation.Name = "chkDisplayMemoryInformation"
        Me.chkDisplayMemoryInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayMemoryInformation.TabIndex = 4
        Me.chkDisplayMemoryInformation.Text = "Display Memory (RAM) Information"
        '
        'btnStep7Back
        '
        Me.btnStep7Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep7Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep7Back.Name = "btnStep7Back"
        Me.btnStep7Back.TabIndex = 3
        Me.btnStep7Back.Text = "<-- Back"
        '
        'lblMemoryInformation
        '
        Me.lblMemoryInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMemoryInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMemoryInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblMemoryInformation.Name = "lblMemoryInformation"
        Me.lblMemoryInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblMemoryInformation.TabIndex = 2
        '
        'btnStep7Next
        '
        Me.btnStep7Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep7Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep7Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep7Next.Name = "btnStep7Next"
        Me.btnStep7Next.TabIndex = 0
        Me.btnStep7Next.Text = "Next -->"
        '
        'grpStep8
        '
        Me.grpStep8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep8.Controls.Add(Me.chkDisplayPagingFileInformation)
        Me.grpStep8.Controls.Add(Me.btnStep8Back)
        Me.grpStep8.Controls.Add(Me.lblPagingFileInformation)
        Me.grpStep8.Controls.Add(Me.btnStep8Next)
        Me.grpStep8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep8.Location = New System.Drawing.Point(4, 52)
        Me.grpStep8.Name = "grpStep8"
        Me.grpStep8.Size = New System.Drawing.Size(436, 238)
        Me.grpStep8.TabIndex = 11
        Me.grpStep8.TabStop = False
        Me.grpStep8.Text = "Display Paging File Information"
        '
        'chkDisplayPagingFileInformation
        '
        Me.chkDisplayPagingFileInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayPagingFileInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayPagingFileInformation.Name = "chkDisplayPagingFileInformation"
        Me.chkDisplayPagingFileInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayPagingFileInformation.TabIndex = 4
        Me.chkDisplayPagingFileInformation.Text = "Display Paging File Information"
        '
        'btnStep8Back
        '
        Me.btnStep8Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep8Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep8Back.Name = "btnStep8Back"
        Me.btnStep8Back.TabIndex = 3
        Me.btnStep8Back.Text = "<-- Back"
        '
        'lblPagingFileInformation
        '
        Me.lblPagingFileInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPagingFileInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPagingFileInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblPagingFileInformation.Name = "lblPagingFileInformation"
        Me.lblPagingFileInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblPagingFileInformation.TabIndex = 2
        '
        'btnStep8Next
        '
        Me.btnStep8Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep8Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep8Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep8Next.Name = "btnStep8Next"
        Me.btnStep8Next.TabIndex = 0
        Me.btnStep8Next.Text = "Next -->"
        '
        'grpStep9
        '
        Me.grpStep9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep9.Controls.Add(Me.chkDisplayHardDrivesInformation)
        Me.grpStep9.Controls.Add(Me.btnStep9Back)
        Me.grpStep9.Controls.Add(Me.lblHardDrivesInformation)
        Me.grpStep9.Controls.Add(Me.btnStep9Next)
        Me.grpStep9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep9.Location = New System.Drawing.Point(4, 52)
        Me.grpStep9.Name = "grpStep9"
        Me.grpStep9.Size = New System.Drawing.Size(436, 238)
        Me.grpStep9.TabIndex = 12
        Me.grpStep9.TabStop = False
        Me.grpStep9.Text = "Display Hard Drives Information"
        '
        'chkDisplayHardDrivesInformation
        '
        Me.chkDisplayHardDrivesInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayHardDrivesInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayHardDrivesInformation.Name = "chkDisplayHardDrivesInformation"
        Me.chkDisplayHardDrivesInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayHardDrivesInformation.TabIndex = 4
        Me.chkDisplayHardDrivesInformation.Text = "Display Hard Drives Information"
        '
        'btnStep9Back
        '
        Me.btnStep9Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep9Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep9Back.Name = "btnStep9Back"
        Me.btnStep9Back.TabIndex = 3
        Me.btnStep9Back.Text = "<-- Back"
        '
        'lblHardDrivesInformation
        '
        Me.lblHardDrivesInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHardDrivesInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHardDrivesInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblHardDrivesInformation.Name = "lblHardDrivesInformation"
        Me.lblHardDrivesInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblHardDrivesInformation.TabIndex = 2
        '
        'btnStep9Next
        '
        Me.btnStep9Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep9Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep9Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep9Next.Name = "btnStep9Next"
        Me.btnStep9Next.TabIndex = 0
        Me.btnStep9Next.Text = "Next -->"
        '
        'grpStep10
        '
        Me.grpStep10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep10.Controls.Add(Me.chkDisplayCDRomDrivesInformation)
        Me.grpStep10.Controls.Add(Me.btnStep10Back)
        Me.grpStep10.Controls.Add(Me.lblCDRomDrivesInformation)
        Me.grpStep10.Controls.Add(Me.btnStep10Next)
        Me.grpStep10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep10.Location = New System.Drawing.Point(4, 52)
        Me.grpStep10.Name = "grpStep10"
        Me.grpStep10.Size = New System.Drawing.Size(436, 238)
        Me.grpStep10.TabIndex = 13
        Me.grpStep10.TabStop = False
        Me.grpStep10.Text = "Display CD-Rom Drives Information"
        '
        'chkDisplayCDRomDrivesInformation
        '
        Me.chkDisplayCDRomDrivesInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayCDRomDrivesInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayCDRomDrivesInformation.Name = "chkDisplayCDRomDrivesInformation"
        Me.chkDisplayCDRomDrivesInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayCDRomDrivesInformation.TabIndex = 4
        Me.chkDisplayCDRomDrivesInformation.Text = "Display CD-Rom Drives Information"
        '
        'btnStep10Back
        '
        Me.btnStep10Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep10Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep10Back.Name = "btnStep10Back"
        Me.btnStep10Back.TabIndex = 3
        Me.btnStep10Back.Text = "<-- Back"
        '
        'lblCDRomDrivesInformation
        '
        Me.lblCDRomDrivesInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCDRomDrivesInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCDRomDrivesInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblCDRomDrivesInformation.Name = "lblCDRomDrivesInformation"
        Me.lblCDRomDrivesInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblCDRomDrivesInformation.TabIndex = 2
        '
        'btnStep10Next
        '
        Me.btnStep10Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep10Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep10Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep10Next.Name = "btnStep10Next"
        Me.btnStep10Next.TabIndex = 0
        Me.btnStep10Next.Text = "Next -->"
        '
        'grpStep11
        '
        Me.grpStep11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep11.Controls.Add(Me.chkDisplayRemovableDrivesInformation)
        Me.grpStep11.Controls.Add(Me.btnStep11Back)
        Me.grpStep11.Controls.Add(Me.lblRemovableDrivesInformation)
        Me.grpStep11.Controls.Add(Me.btnStep11Next)
        Me.grpStep11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep11.Location = New System.Drawing.Point(4, 52)
        Me.grpStep11.Name = "grpStep11"
        Me.grpStep11.Size = New System.Drawing.Size(436, 238)
        Me.grpStep11.TabIndex = 14
        Me.grpStep11.TabStop = False
        Me.grpStep11.Text = "Display Removable Drives Information"
        '
        'chkDisplayRemovableDrivesInformation
        '
        Me.chkDisplayRemovableDrivesInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayRemovableDrivesInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayRemovableDrivesInformation.Name = "chkDisplayRemovableDrivesInformation"
        Me.chkDisplayRemovableDrivesInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayRemovableDrivesInformation.TabIndex = 4
        Me.chkDisplayRemovableDrivesInformation.Text = "Display Removable Drives Information"
        '
        'btnStep11Back
        '
        Me.btnStep11Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep11Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep11Back.Name = "btnStep11Back"
        Me.btnStep11Back.TabIndex = 3
        Me.btnStep11Back.Text = "<-- Back"
        '
        'lblRemovableDrivesInformation
        '
        Me.lblRemovableDrivesInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRemovableDrivesInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRemovableDrivesInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblRemovableDrivesInformation.Name = "lblRemovableDrivesInformation"
        Me.lblRemovableDrivesInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblRemovableDrivesInformation.TabIndex = 2
        '
        'btnStep11Next
        '
        Me.btnStep11Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep11Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep11Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep11Next.Name = "btnStep11Next"
        Me.btnStep11Next.TabIndex = 0
        Me.btnStep11Next.Text = "Next -->"
        '
        'grpStep12
        '
        Me.grpStep12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep12.Controls.Add(Me.chkDisplayNetworkInformation)
        Me.grpStep12.Controls.Add(Me.btnStep12Back)
        Me.grpStep12.Controls.Add(Me.lblNetworkInformation)
        Me.grpStep12.Controls.Add(Me.btnStep12Next)
        Me.grpStep12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep12.Location = New System.Drawing.Point(4, 52)
        Me.grpStep12.Name = "grpStep12"
        Me.grpStep12.Size = New System.Drawing.Size(436, 238)
        Me.grpStep12.TabIndex = 15
        Me.grpStep12.TabStop = False
        Me.grpStep12.Text = "Display Network Information"
        '
        'chkDisplayNetworkInformation
        '
        Me.chkDisplayNetworkInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayNetworkInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayNetworkInformation.Name = "chkDisplayNetworkInformation"
        Me.chkDisplayNetworkInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayNetworkInformation.TabIndex = 4
        Me.chkDisplayNetworkInformation.Text = "Display Network Information"
        '
        'btnStep12Back
        '
        Me.btnStep12Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep12Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep12Back.Name = "btnStep12Back"
        Me.btnStep12Back.TabIndex = 3
        Me.btnStep12Back.Text = "<-- Back"
        '
        'lblNetworkInformation
        '
        Me.lblNetworkInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNetworkInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblNetworkInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblNetworkInformation.Name = "lblNetworkInformation"
        Me.lblNetworkInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblNetworkInformation.TabIndex = 2
        '
        'btnStep12Next
        '
        Me.btnStep12Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep12Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep12Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep12Next.Name = "btnStep12Next"
        Me.btnStep12Next.TabIndex = 0
        Me.btnStep12Next.Text = "Next -->"
        '
        'grpStep13
        '
        Me.grpStep13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep13.Controls.Add(Me.chkDisplayCPUInformation)
        Me.grpStep13.Controls.Add(Me.btnStep13Back)
        Me.grpStep13.Controls.Add(Me.lblCPUInformation)
        Me.grpStep13.Controls.Add(Me.btnStep13Next)
        Me.grpStep13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep13.Location = New System.Drawing.Point(4, 52)
        Me.grpStep13.Name = "grpStep13"
        Me.grpStep13.Size = New System.Drawing.Size(436, 238)
        Me.grpStep13.TabIndex = 16
        Me.grpStep13.TabStop = False
        Me.grpStep13.Text = "Display CPU Information"
        '
        'chkDisplayCPUInformation
        '
        Me.chkDisplayCPUInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayCPUInformation.Location = New System.Drawing.Point(12, 176)
        Me.chkDisplayCPUInformation.Name = "chkDisplayCPUInformation"
        Me.chkDisplayCPUInformation.Size = New System.Drawing.Size(416, 24)
        Me.chkDisplayCPUInformation.TabIndex = 4
        Me.chkDisplayCPUInformation.Text = "Display CPU Information"
        '
        'btnStep13Back
        '
        Me.btnStep13Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep13Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep13Back.Name = "btnStep13Back"
        Me.btnStep13Back.TabIndex = 3
        Me.btnStep13Back.Text = "<-- Back"
        '
        'lblCPUInformation
        '
        Me.lblCPUInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCPUInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCPUInformation.Location = New System.Drawing.Point(12, 28)
        Me.lblCPUInformation.Name = "lblCPUInformation"
        Me.lblCPUInformation.Size = New System.Drawing.Size(416, 140)
        Me.lblCPUInformation.TabIndex = 2
        '
        'btnStep13Next
        '
        Me.btnStep13Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep13Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep13Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep13Next.Name = "btnStep13Next"
        Me.btnStep13Next.TabIndex = 0
        Me.btnStep13Next.Text = "Next -->"
        '
        'grpStep14
        '
        Me.grpStep14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStep14.Controls.Add(Me.lblOpacity)
        Me.grpStep14.Controls.Add(Me.tbrOpacity)
        Me.grpStep14.Controls.Add(Me.btnStep14Back)
        Me.grpStep14.Controls.Add(Me.lblWindowOpacity)
        Me.grpStep14.Controls.Add(Me.btnStep14Next)
        Me.grpStep14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStep14.Location = New System.Drawing.Point(4, 52)
        Me.grpStep14.Name = "grpStep14"
        Me.grpStep14.Size = New System.Drawing.Size(436, 238)
        Me.grpStep14.TabIndex = 17
        Me.grpStep14.TabStop = False
        Me.grpStep14.Text = "Window Opacity"
        '
        'lblOpacity
        '
        Me.lblOpacity.AutoSize = True
        Me.lblOpacity.Location = New System.Drawing.Point(12, 160)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(143, 17)
        Me.lblOpacity.TabIndex = 9
        Me.lblOpacity.Text = "Window Opacity: 100 %"
        '
        'tbrOpacity
        '
        Me.tbrOpacity.AutoSize = False
        Me.tbrOpacity.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.tbrOpacity.Location = New System.Drawing.Point(12, 180)
        Me.tbrOpacity.Maximum = 100
        Me.tbrOpacity.Name = "tbrOpacity"
        Me.tbrOpacity.Size = New System.Drawing.Size(144, 20)
        Me.tbrOpacity.TabIndex = 8
        Me.tbrOpacity.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbrOpacity.Value = 100
        '
        'btnStep14Back
        '
        Me.btnStep14Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep14Back.Location = New System.Drawing.Point(276, 208)
        Me.btnStep14Back.Name = "btnStep14Back"
        Me.btnStep14Back.TabIndex = 3
        Me.btnStep14Back.Text = "<-- Back"
        '
        'lblWindowOpacity
        '
        Me.lblWindowOpacity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWindowOpacity.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblWindowOpacity.Location = New System.Drawing.Point(12, 28)
        Me.lblWindowOpacity.Name = "lblWindowOpacity"
        Me.lblWindowOpacity.Size = New System.Drawing.Size(416, 124)
        Me.lblWindowOpacity.TabIndex = 2
        '
        'btnStep14Next
        '
        Me.btnStep14Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStep14Next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStep14Next.Location = New System.Drawing.Point(356, 208)
        Me.btnStep14Next.Name = "btnStep14Next"
        Me.btnStep14Next.TabIndex = 0
        Me.btnStep14Next.Text = "Finish"
        '
        'frmConfigWizard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(442, 292)
        Me.Controls.Add(Me.grpStep14)
        Me.Controls.Add(Me.grpStep2)
        Me.Controls.Add(Me.grpStep1)
        Me.Controls.Add(Me.grpStep13)
        Me.Controls.Add(Me.grpStep12)
        Me.Controls.Add(Me.grpStep11)
        Me.Controls.Add(Me.grpStep10)
        Me.Controls.Add(Me.grpStep9)
        Me.Controls.Add(Me.grpStep8)
        Me.Controls.Add(Me.grpStep7)
        Me.Controls.Add(Me.grpStep6)
        Me.Controls.Add(Me.grpStep5)
        Me.Controls.Add(Me.grpStep4)
        Me.Controls.Add(Me.grpStep3)
        Me.Controls.Add(Me.picBanner)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PCSummarizer 2005"
        Me.grpStep1.ResumeLayout(False)
        Me.grpStep2.ResumeLayout(False)
        Me.grpStep3.ResumeLayout(False)
        Me.grpStep4.ResumeLayout(False)
        Me.grpStep5.ResumeLayout(False)
        Me.grpStep6.ResumeLayout(False)
        Me.grpStep7.ResumeLayout(False)
        Me.grpStep8.ResumeLayout(False)
        Me.grpStep9.ResumeLayout(False)
        Me.grpStep10.ResumeLayout(False)
        Me.grpStep11.ResumeLayout(False)
        Me.grpStep12.ResumeLayout(False)
        Me.grpStep13.ResumeLayout(False)
        Me.grpStep14.ResumeLayout(False)
        CType(Me.tbrOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
