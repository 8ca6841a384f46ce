' Runs a settings wizard made of fourteen stacked group boxes, grpStep1 to grpStep14; moving
' between steps only brings one box to the front. Load fills every control from the per-user
' registry values under AppRegKey\Settings. Each control's change handler then writes its value
' straight back to the registry and copies it into a shared variable such as showSize or showCPU,
' so the running application sees the change without reading the registry again. Handlers for
' settings that change what the main display lists also set reset. The banner's brush, icon and
' font are created in Load, and Paint relies on them. Whenever the form closes, FirstRun is set to
' False under AppRegKey.
Option Strict On
Option Explicit On 

Imports System.Drawing.Drawing2D

Partial Class frmConfigWizard

    ''' <summary>
    ''' Rebuilds the banner's gradient when the Windows colour scheme changes, so the banner keeps
    ''' following the caption colours. The blend code repeats the code in frmConfigWizard_Load, so a
    ''' change to one must be copied to the other.
    ''' </summary>
    Private Sub picBanner_SystemColorsChanged(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles picBanner.SystemColorsChanged

        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()
        ' Alpha of 200 out of 255 makes the caption colours slightly see-through over whatever is
        ' drawn behind them.
        Const opacityLevel As Integer = 200
        Dim startColor As Color = Color.FromArgb(opacityLevel, _
            SystemColors.InactiveCaption)
        Dim midColor As Color = Color.FromArgb(opacityLevel, _
            SystemColors.ActiveCaption)

        ' The blend has three stops: inactive caption colour at the top, active caption colour a
        ' quarter of the way down, and back to the inactive colour at the bottom. With a height of
        ' 60 px, for example, the strongest colour falls at 15 px.
        blend = New ColorBlend(3)

        blend.Colors(0) = startColor
        blend.Colors(1) = midColor
        blend.Colors(2) = startColor

        ' Positions must start at 0 and end at 1.0, and there must be one position for each of the
        ' three colours. Otherwise assigning the blend to InterpolationColors throws.
        blend.Positions(0) = 0.0F
        blend.Positions(1) = 0.25F
        blend.Positions(2) = 1.0F

        ' The old brush holds a GDI+ handle, so it is disposed before the field is replaced rather
        ' than left for finalisation.
        If Not linearGradient Is Nothing Then linearGradient.Dispose()
        ' The two empty Color arguments are placeholders. InterpolationColors on the next line
        ' replaces them, and Vertical makes the blend run from top to bottom of picBanner.Bounds.
        linearGradient = New LinearGradientBrush _
            (picBanner.Bounds, New Color, New Color, _
                LinearGradientMode.Vertical)
        linearGradient.InterpolationColors = blend

    End Sub

    ''' <summary>
    ''' Draws the banner from the fields set in Load: gradient fill, then icon, then title. If Paint
    ''' ran before Load had created linearGradient, appIcon and bannerFont, these calls would
    ''' receive Nothing.
    ''' </summary>
    Private Sub picBanner_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBanner.Paint

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' The fill is drawn first so the icon and text drawn after it sit on top of the gradient.
        e.Graphics.FillRectangle(linearGradient, picBanner.Bounds)

        ' The icon sits 10 px in from the top-left corner. The title starts at x = 50, which
        ' leaves room for the icon to its left.
        e.Graphics.DrawIcon(appIcon, 10, 10)

        ' SystemBrushes.ActiveCaptionText pairs the text colour with the ActiveCaption colour used
        ' in the blend, so the title stays readable under the current colour scheme.
        e.Graphics.DrawString("Configuration Wizard", bannerFont, SystemBrushes.ActiveCaptionText, 50, 12)

    End Sub

    ''' <summary>
    ''' Sets up the banner resources, fills the explanatory labels, shows step 1 and loads the saved
    ''' settings into the controls. The order matters: the banner objects must exist before the
    ''' first Paint.
    ''' </summary>
    Private Sub frmConfigWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The icon file is read from the application folder. If the file is missing or invalid,
        ' the Icon constructor throws and Load does not finish.
        appIcon = New Icon(Application.StartupPath & "\PCS2005.ico")

        Const opacityLevel As Integer = 200
        Dim startColor As Color = Color.FromArgb(opacityLevel, _
            SystemColors.InactiveCaption)
        Dim midColor As Color = Color.FromArgb(opacityLevel, _
            SystemColors.ActiveCaption)

        ' Same three-stop blend as in picBanner_SystemColorsChanged. Here it is built for the
        ' first time, so no earlier brush needs disposing.
        blend = New ColorBlend(3)

        blend.Colors(0) = startColor
        blend.Colors(1) = midColor
        blend.Colors(2) = startColor

        blend.Positions(0) = 0.0F
        blend.Positions(1) = 0.25F
        blend.Positions(2) = 1.0F

        linearGradient = New LinearGradientBrush _
            (picBanner.Bounds, New Color, New Color, _
                LinearGradientMode.Vertical)
        linearGradient.InterpolationColors = blend


        ' The 16-point bold font is kept in a field so Paint does not create a new font on every
        ' repaint.
        bannerFont = New Font("Verdana", _
            16, FontStyle.Bold, GraphicsUnit.Point)

        ' Each step's label text is set here, not in the designer. Two line breaks separate the
        ' short summary from the fuller description.
        lblWelcome.Text = "Welcome to the PCSummarizer 2005 configuration wizard." & vbCrLf & _
        vbCrLf & "Using this wizard you can configure PCSummarizer 2005 quickly and easily to look and work exactly the way you want to." & vbCrLf & _
        vbCrLf & "The wizard will guide you step by step through all the application settings. To continue simply click the 'Next -->' button below." & vbCrLf & _
        vbCrLf & "To skip using the wizard and apply the most popular user settings simply click the 'Apply Most Popular Settings And Exit The Wizard' button below."

        lblBalloonTips.Text = "PCSummarizer 2005 can display balloon tips as you use the application." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display balloon tips on most form elements with information about the element."
        lblCDRomDrivesInformation.Text = "PCSummarizer 2005 can display information about all cd-rom drives installed in your system." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the total size as well as the available size of all cd-rom drives installed in the system, per drive. The information will only be shown if the drive contains media."
        lblCPUInformation.Text = "PCSummarizer 2005 can display information about your systems' CPU (procesor) usage." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the current combined total CPU usage as a percentage, as well as the current total CPU usage per CPU as a percentage, if more than one CPU is installed in your system."
        lblHardDrivesInformation.Text = "PCSummarizer 2005 can display information about all hard disk drives installed in your system." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the total size as well as the available size of all hard drives installed in the system, per drive."
        lblMemoryInformation.Text = "PCSummarizer 2005 can display information about the memory (RAM) installed in your system." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the total amount of physical memory (RAM) installed, the amount of available memory and the current memory load as a percentage."
        lblNetworkInformation.Text = "PCSummarizer 2005 can display information about your network connections." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the IP address as well as the total amount of kilobytes sent per second as well as the total amount of kilobytes received per second of all network interfaces installed in the system, per interface."
        lblOwnerInformation.Text = "PCSummarizer 2005 can display information about the owner of the system." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the name and organization of the registered owner."
        lblPagingFileInformation.Text = "PCSummarizer 2005 can display information about the paging file of your system." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the total paging file size and the available paging file size. For the purposes of this" & _
            " application, paging file refers to the total physical memory plus the total page file size minus a small" & _
            " overhead."
        lblRemovableDrivesInformation.Text = "PCSummarizer can display information about all removable drives connected to your system." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the total size as well as the available size of all removable drives installed in the system, per drive. The information will only be shown if the drive contains media. Removable drives include drives such as stiffy drives and USB flash memory drives."
        lblSizes.Text = "PCSummarizer 2005 displays all sizes in the same unit. Select the unit you would like to use to display sizes in."
        lblSystemUptime.Text = "PCSummarizer 2005 can display information about your system uptime." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the current system uptime. That is, the total time since the system has been started."
        lblWindowOpacity.Text = "PCSummarizer 2005 can display its windows with varying degrees of opacity." & vbCrLf & vbCrLf & _
        "If the opacity is set to 100% the window will be completely opaque. A setting of 0% will make the window completely transparent." & vbCrLf & vbCrLf & _
        "Note: If the window opacity is set to less than 100% and you hover your mouse cursor over the window, the opacity will temporarily be changed back to 100%."
        lblWindowsInformation.Text = "PCSummarizer 2005 can display information about your version of Windows." & vbCrLf & vbCrLf & _
        "PCSummarizer 2005 will display the name of your operating system, the version of your operating system and any service packs that might be installed."

        ' Every step is a group box stacked in the same place. Bringing one to the front is what
        ' makes it the visible step, and the Next and Back handlers below do the same.
        grpStep1.BringToFront()

        ' An empty string means the value has never been saved, so Megabytes is the default. Any
        ' other unknown text matches no Case and leaves all four buttons as the designer set them.
        Select Case ReadUserRegValue(AppRegKey & "\Settings", "DisplaySize")
            Case Is = "Bytes"
                ' Checking a radio button here raises rbn_CheckedChanged. That handler writes the
                ' same unit back and sets reset even though the user has changed nothing.
                rbnBytes.Checked = True
            Case Is = "Kilobytes"
                rbnKilobytes.Checked = True
            Case Is = "Megabytes", ""
                rbnMegabytes.Checked = True
            Case Is = "Gigabytes"
                rbnGigabytes.Checked = True
        End Select

        ' A display flag counts as on when it reads "True" or has never been written (empty). Any
        ' other text, such as "False", leaves the box in its designer state. Each key is read
        ' twice, once for each comparison.
        If ReadUserRegValue(AppRegKey & "\Settings", "ShowBalloons") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "ShowBalloons") = "" Then
            ' If the box was unchecked, setting it raises its CheckedChanged handler, which writes
            ' "True" back and, for most boxes, sets reset.
            chkBalloonTips.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayOSInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayOSInfo") = "" Then
            chkDisplayWindowsInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayOwnerInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayOwnerInfo") = "" Then
            chkDisplayOwnerInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayUptime") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayUptime") = "" Then
            chkDisplaySystemUptime.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayMemoryInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayMemoryInfo") = "" Then
            chkDisplayMemoryInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayPagingFileInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayPagingFileInfo") = "" Then
            chkDisplayPagingFileInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayHardDrivesInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayHardDrivesInfo") = "" Then
            chkDisplayHardDrivesInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayCDRomDrivesInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayCDRomDrivesInfo") = "" Then
            chkDisplayCDRomDrivesInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayRemovableDrivesInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayRemovableDrivesInfo") = "" Then
            chkDisplayRemovableDrivesInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayNetworkInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayNetworkInfo") = "" Then
            chkDisplayNetworkInformation.Checked = True
        End If
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayCPUInfo") = "True" Or _
         ReadUserRegValue(AppRegKey & "\Settings", "DisplayCPUInfo") = "" Then
            chkDisplayCPUInformation.Checked = True
        End If

        ' A non-numeric stored value makes Convert.ToInt32 throw. A number outside the track bar's
        ' Minimum–Maximum range makes the Value assignment throw. When the value is missing, the
        ' default is 100, meaning fully opaque.
        If ReadUserRegValue(AppRegKey & "\Settings", "WindowOpacity") <> "" Then
            ' Setting Value in code does not raise tbrOpacity_Scroll, so loading the form neither
            ' rewrites the registry nor changes mainForm's opacity.
            tbrOpacity.Value = Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "WindowOpacity"))
        Else
            tbrOpacity.Value = 100
        End If

        ' The label shows the whole percentage with no decimals. For example, a value of 75 gives
        ' "Window Opacity: 75 %".
        lblOpacity.Text = "Window Opacity: " & tbrOpacity.Value.ToString("#,##0") & " %"

    End Sub

    ''' <summary>
    ''' Writes a fixed preset without visiting the other steps. Each registry write is followed by
    ''' the matching shared variable so the running application agrees with what is stored.
    ''' ExcludeDrivesAandB and TopMost are set only here; no wizard control changes them.
    ''' </summary>
    Private Sub btnStep1Popular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep1Popular.Click

        WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Megabytes")
        showSize = "Megabytes"
        WriteUserRegValue(AppRegKey & "\Settings", "ShowBalloons", True.ToString)
        showBalloons = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayOSInfo", False.ToString)
        showOS = False
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayOwnerInfo", False.ToString)
        showOwner = False
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayUptime", True.ToString)
        showUptime = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayMemoryInfo", True.ToString)
        showMemory = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayPagingFileInfo", True.ToString)
        showPagingFile = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayHardDrivesInfo", True.ToString)
        showHardDrives = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayCDRomDrivesInfo", True.ToString)
        showCDRomDrives = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayRemovableDrivesInfo", True.ToString)
        showRemovableDrives = True
        WriteUserRegValue(AppRegKey & "\Settings", "ExcludeDrivesAandB", True.ToString)
        excludeDrivesAandB = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayNetworkInfo", True.ToString)
        showNetwork = True
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayCPUInfo", True.ToString)
        showCPU = True
        ' The stored 30 is on the same 0–100 scale as tbrOpacity, and the form receives 30 / 100 =
        ' 0.3. mainForm is checked because the wizard can be open when no main form exists.
        WriteUserRegValue(AppRegKey & "\Settings", "WindowOpacity", "30")
        If Not mainForm Is Nothing Then
            mainForm.Opacity = 0.3
        End If
        WriteUserRegValue(AppRegKey & "\Settings", "TopMost", True.ToString)
        If Not mainForm Is Nothing Then
            mainForm.TopMost = True
        End If
        ' reset rebuilds the tree for the unit and the display-detail settings; balloon tips and
        ' opacity need no rebuild.
        reset = True

        ' Closing raises frmConfigWizard_Closing, which also marks FirstRun as False for this
        ' route.
        Me.Close()

    End Sub

    ''' <summary>
    ''' One handler serves all four unit buttons. Switching units raises CheckedChanged on both the
    ''' old and the new button. Each call re-reads which button is checked, so both calls store the
    ''' same unit. If none is checked, nothing is written, but reset is still set.
    ''' </summary>
    Private Sub rbn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnBytes.CheckedChanged, rbnGigabytes.CheckedChanged, rbnKilobytes.CheckedChanged, rbnMegabytes.CheckedChanged

        If rbnBytes.Checked Then
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Bytes")
            showSize = "Bytes"
        ElseIf rbnKilobytes.Checked Then
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Kilobytes")
            showSize = "Kilobytes"
        ElseIf rbnMegabytes.Checked Then
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Megabytes")
            showSize = "Megabytes"
        ElseIf rbnGigabytes.Checked Then
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Gigabytes")
            showSize = "Gigabytes"
        End If
        ' A unit change affects every size the main display shows, so reset is set whether or not
        ' the unit actually differs from before.
        reset = True

    End Sub

    ''' <summary>
    ''' Boolean.ToString writes "True" or "False", the exact text that Load compares against when it
    ''' reads the key back.
    ''' </summary>
    Private Sub chkBalloonTips_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBalloonTips.CheckedChanged

        WriteUserRegValue(AppRegKey & "\Settings", "ShowBalloons", chkBalloonTips.Checked.ToString)
        showBalloons = chkBalloonTips.Checked

    End Sub

    ''' <summary>
    ''' Every display checkbox handler below follows the same three steps: store the state as "True"
    ''' or "False", copy it into the shared flag, and set reset so the main display is rebuilt with
    ''' or without that section.
    ''' </summary>
    Private Sub chkDisplayWindowsInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayWindowsInformation.CheckedChanged

        ' DisplayOSInfo is the key Load reads to restore this box on the next run, so the two key
        ' names must stay identical.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayOSInfo", chkDisplayWindowsInformation.Checked.ToString)
        showOS = chkDisplayWindowsInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplayOwnerInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayOwnerInformation.CheckedChanged

        ' Stored under DisplayOwnerInfo, the key Load checks for the owner box.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayOwnerInfo", chkDisplayOwnerInformation.Checked.ToString)
        showOwner = chkDisplayOwnerInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplaySystemUptime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplaySystemUptime.CheckedChanged

        ' Stored under DisplayUptime; reset makes the uptime section appear or disappear on the
        ' next rebuild.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayUptime", chkDisplaySystemUptime.Checked.ToString)
        showUptime = chkDisplaySystemUptime.Checked
        reset = True

    End Sub

    Private Sub chkDisplayMemoryInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayMemoryInformation.CheckedChanged

        ' Stored under DisplayMemoryInfo and mirrored into showMemory.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayMemoryInfo", chkDisplayMemoryInformation.Checked.ToString)
        showMemory = chkDisplayMemoryInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplayPagingFileInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayPagingFileInformation.CheckedChanged

        ' Stored under DisplayPagingFileInfo and mirrored into showPagingFile.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayPagingFileInfo", chkDisplayPagingFileInformation.Checked.ToString)
        showPagingFile = chkDisplayPagingFileInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplayHardDrivesInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayHardDrivesInformation.CheckedChanged

        ' Stored under DisplayHardDrivesInfo and mirrored into showHardDrives.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayHardDrivesInfo", chkDisplayHardDrivesInformation.Checked.ToString)
        showHardDrives = chkDisplayHardDrivesInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplayCDRomDrivesInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayCDRomDrivesInformation.CheckedChanged

        ' Stored under DisplayCDRomDrivesInfo and mirrored into showCDRomDrives.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayCDRomDrivesInfo", chkDisplayCDRomDrivesInformation.Checked.ToString)
        showCDRomDrives = chkDisplayCDRomDrivesInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplayRemovableDrivesInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayRemovableDrivesInformation.CheckedChanged

        ' Stored under DisplayRemovableDrivesInfo and mirrored into showRemovableDrives.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayRemovableDrivesInfo", chkDisplayRemovableDrivesInformation.Checked.ToString)
        showRemovableDrives = chkDisplayRemovableDrivesInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplayNetworkInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayNetworkInformation.CheckedChanged

        ' Stored under DisplayNetworkInfo and mirrored into showNetwork.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayNetworkInfo", chkDisplayNetworkInformation.Checked.ToString)
        showNetwork = chkDisplayNetworkInformation.Checked
        reset = True

    End Sub

    Private Sub chkDisplayCPUInformation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayCPUInformation.CheckedChanged

        ' Stored under DisplayCPUInfo and mirrored into showCPU.
        WriteUserRegValue(AppRegKey & "\Settings", "DisplayCPUInfo", chkDisplayCPUInformation.Checked.ToString)
        showCPU = chkDisplayCPUInformation.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Raised only when the user moves the track bar. The value is saved and applied to the main
    ''' form at once, so the user sees the opacity change while dragging. reset is not set because
    ''' no rebuild is needed.
    ''' </summary>
    Private Sub tbrOpacity_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrOpacity.Scroll

        WriteUserRegValue(AppRegKey & "\Settings", "WindowOpacity", tbrOpacity.Value.ToString)
        If Not mainForm Is Nothing Then
            ' Integer division with / gives a Double in Visual Basic, so a value of 45 becomes an
            ' opacity of 0.45 and is not truncated to 0.
            mainForm.Opacity = tbrOpacity.Value / 100
        End If
        lblOpacity.Text = "Window Opacity: " & tbrOpacity.Value.ToString("#,##0") & " %"

    End Sub

    ''' <summary>
    ''' Each Next handler brings forward the box numbered one higher. The box order, not any step
    ''' counter, is what defines the sequence.
    ''' </summary>
    Private Sub btnStep1Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep1Next.Click

        grpStep2.BringToFront()

    End Sub

    Private Sub btnStep2Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep2Next.Click

        grpStep3.BringToFront()

    End Sub

    Private Sub btnStep3Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep3Next.Click

        grpStep4.BringToFront()

    End Sub

    Private Sub btnStep4Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep4Next.Click

        grpStep5.BringToFront()

    End Sub

    Private Sub btnStep5Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep5Next.Click

        grpStep6.BringToFront()

    End Sub

    Private Sub btnStep6Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep6Next.Click

        grpStep7.BringToFront()

    End Sub

    Private Sub btnStep7Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep7Next.Click

        grpStep8.BringToFront()

    End Sub

    Private Sub btnStep8Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep8Next.Click

        grpStep9.BringToFront()

    End Sub

    Private Sub btnStep9Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep9Next.Click

        grpStep10.BringToFront()

    End Sub

    Private Sub btnStep10Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep10Next.Click

        grpStep11.BringToFront()

    End Sub

    Private Sub btnStep11Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep11Next.Click

        grpStep12.BringToFront()

    End Sub

    Private Sub btnStep12Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep12Next.Click

        grpStep13.BringToFront()

    End Sub

    Private Sub btnStep13Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep13Next.Click

        grpStep14.BringToFront()

    End Sub

    Private Sub btnStep14Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep14Next.Click

        ' The last step asks before closing. Answering No leaves the wizard open on step 14, with
        ' every setting already saved by the individual handlers.
        If MessageBox.Show("You have completed the configuration wizard! Do you want to " & _
         "close the wizard?", "Done", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Each Back handler brings forward the box numbered one lower. Step 1 has no Back handler
    ''' because there is no earlier step.
    ''' </summary>
    Private Sub btnStep2Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep2Back.Click
        grpStep1.BringToFront()
    End Sub

    Private Sub btnStep3Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep3Back.Click
        grpStep2.BringToFront()
    End Sub

    Private Sub btnStep4Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep4Back.Click
        grpStep3.BringToFront()
    End Sub

    Private Sub btnStep5Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep5Back.Click
        grpStep4.BringToFront()
    End Sub

    Private Sub btnStep6Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep6Back.Click
        grpStep5.BringToFront()
    End Sub

    Private Sub btnStep7Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep7Back.Click
        grpStep6.BringToFront()
    End Sub

    Private Sub btnStep8Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep8Back.Click
        grpStep7.BringToFront()
    End Sub

    Private Sub btnStep9Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep9Back.Click
        grpStep8.BringToFront()
    End Sub

    Private Sub btnStep10Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep10Back.Click
        grpStep9.BringToFront()
    End Sub

    Private Sub btnStep11Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep11Back.Click
        grpStep10.BringToFront()
    End Sub

    Private Sub btnStep12Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep12Back.Click
        grpStep11.BringToFront()
    End Sub

    Private Sub btnStep13Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep13Back.Click
        grpStep12.BringToFront()
    End Sub

    Private Sub btnStep14Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep14Back.Click
        grpStep13.BringToFront()
    End Sub

    ''' <summary>
    ''' Runs on every way of closing: the preset button, the final step, or the window's close box.
    ''' FirstRun is therefore cleared even if the user leaves after step 1.
    ''' </summary>
    Private Sub frmConfigWizard_Closing(ByVal sender As Object, _
     ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' FirstRun is written under AppRegKey itself, not under the \Settings subkey that holds
        ' the other values.
        WriteUserRegValue(AppRegKey, "FirstRun", False.ToString)
    End Sub

End Class
