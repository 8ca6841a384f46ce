' Options dialog that loads the user's saved display settings from the registry into its controls,
' then writes each change straight back to the registry and applies it at once to the shared main
' form and to shared flags. Load runs first. It builds the banner brush, icon and font that the
' banner paint handler uses, then checks boxes and fills dialogs from stored values. Because
' setting Checked raises CheckedChanged, those same handlers also run during Load and write back
' what was just read. Most display handlers set the shared reset flag, while the
' start-with-Windows, top-most, opacity, font colour and balloon settings leave it unchanged.
' MouseEnter handlers show a help balloon for their control when balloons are enabled, and every
' MouseLeave handler, as well as moving the form, hides it.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D

''' <summary>
''' The handlers change shared state directly: mainForm, showSize, reset and the show and exclude
''' flags. Closing the form therefore needs no separate save step.
''' </summary>
Public Class frmOptions

    ''' <summary>
    ''' Only builds the controls. The registry is first read in Load, so nothing here depends on
    ''' stored settings.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Local Group Banner "
    '*****************************************************************
    '* Sub:
    '*    picBanner Events
    '*
    '* Usage:
    '*
    '* Created:
    '*    Oct. 12, 2003
    '*****************************************************************

    Private Sub picBanner_SystemColorsChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles picBanner.SystemColorsChanged

        'PURPOSE: Draw the application window banner.

        'UPDATES:
        '   Oct. 10, 2003 - Derived routine from SystemInformation.

        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()

        ' Both colours take alpha 200 of 255 over the caption colours' RGB, so the banner is
        ' slightly see-through. Load builds the same brush, so a change to the banner's look must
        ' be made in both places.
        Dim startColor As Color = Color.FromArgb(200, SystemColors.InactiveCaption)
        Dim midColor As Color = Color.FromArgb(200, SystemColors.ActiveCaption)
        ' ColorBlend(3) allocates three colour slots and three position slots, filled in the lines
        ' below.
        blend = New ColorBlend(3)
        blend.Colors(0) = startColor
        blend.Colors(1) = midColor
        blend.Colors(2) = startColor
        ' Stops at 0, 0.25 and 1 put the active-caption colour a quarter of the way down and fade
        ' back to the inactive colour at the bottom. For a banner 60 pixels tall, the strongest
        ' colour falls at 15 pixels. The first position must be 0 and the last must be 1, or
        ' assigning InterpolationColors throws.
        blend.Positions(0) = 0.0F
        blend.Positions(1) = 0.25F
        blend.Positions(2) = 1.0F
        ' The old brush is disposed before the field is replaced, so each system colour change
        ' does not leave an undisposed GDI+ brush behind.
        If Not linearGradient Is Nothing Then linearGradient.Dispose()
        ' The two end colours passed here are overridden by InterpolationColors on the next line.
        ' Vertical mode runs the blend from the top edge of the banner bounds to the bottom edge.
        linearGradient = New LinearGradientBrush(picBanner.Bounds, Nothing, Nothing, LinearGradientMode.Vertical)
        linearGradient.InterpolationColors = blend

    End Sub

    ''' <summary>
    ''' Draws from fields that Load creates: linearGradient, appIcon and bannerFont. All three must
    ''' exist before the first paint.
    ''' </summary>
    Private Sub picBanner_Paint( _
        ByVal sender As Object, _
        ByVal e As PaintEventArgs) _
        Handles picBanner.Paint

        'PURPOSE: Draw the application window banner.

        'UPDATES:
        '   Oct. 10, 2003 - Derived routine from SystemInformation.

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' The brush and the filled area are both built from picBanner.Bounds, so the gradient
        ' spans exactly the painted rectangle.
        e.Graphics.FillRectangle(linearGradient, picBanner.Bounds)
        ' The icon is drawn at 10,10 and the title text starts at x 50, which leaves room for the
        ' icon on the left.
        e.Graphics.DrawIcon(appIcon, 10, 10)
        e.Graphics.DrawString("PCSummarizer 2005 Options", bannerFont, SystemBrushes.ActiveCaptionText, 50, 12)

    End Sub

#End Region

#Region " Controls "
    '*****************************************************************
    '* Sub:
    '*    Control Events
    '*
    '* Usage:
    '*
    '* Created:
    '*    Oct. 9, 2003
    '*****************************************************************

    Private Sub btnOK_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnOK.Click

        'PURPOSE: Close the form.

        'UPDATES:
        '   Oct. 9, 2003 - Derived from template.

        Me.Close()

    End Sub

#End Region

    '========================================
    '= Load Event                           =
    '========================================

    Private Sub frmOptions_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles MyBase.Load

        'PURPOSE: Load the form.

        'UPDATES: Oct. 11, 2003 - Original code.

        Dim startColor As Color
        Dim midColor As Color

        ' The icon file must sit beside the executable. If it is missing, the Icon constructor
        ' throws and the rest of Load does not run, so no settings are loaded.
        appIcon = New System.Drawing.Icon(Application.StartupPath & "\PCS2005.ico")
        ' These are the same colours and stops as in the SystemColorsChanged handler. They are
        ' built here so the first paint already has a brush.
        startColor = Color.FromArgb(200, SystemColors.InactiveCaption)
        midColor = Color.FromArgb(200, SystemColors.ActiveCaption)
        blend = New ColorBlend(3)
        blend.Colors(0) = startColor
        blend.Colors(1) = midColor
        blend.Colors(2) = startColor
        blend.Positions(0) = 0.0F
        blend.Positions(1) = 0.25F
        blend.Positions(2) = 1.0F
        linearGradient = New LinearGradientBrush(picBanner.Bounds, Nothing, Nothing, LinearGradientMode.Vertical)
        linearGradient.InterpolationColors = blend
        ' Created once and reused by every Paint call.
        bannerFont = New Drawing.Font("Verdana", 16, Drawing.FontStyle.Bold, GraphicsUnit.Point)

        ' showSize is compared with the exact four strings that rbn_CheckedChanged stores, so any
        ' other value, including an empty one, leaves every size option unchecked. Checking a
        ' button here raises rbn_CheckedChanged, which writes the same value back and sets reset.
        Select Case showSize
            Case "Bytes"
                rbnBytes.Checked = True
            Case "Kilobytes"
                rbnKilobytes.Checked = True
            Case "Megabytes"
                rbnMegabytes.Checked = True
            Case "Gigabytes"
                rbnGigabytes.Checked = True
        End Select

        ' The box is checked only when the stored value equals the executable path wrapped in
        ' double quotes, the exact text chkStartWithWindows_CheckedChanged writes. If the program
        ' has moved, the box stays clear. Checking it here also raises that handler, which writes
        ' the value again.
        If ReadSystemRegValue(RunRegKey, "PCSummarizer 2005") = Chr(34) & Application.ExecutablePath & Chr(34) Then chkStartWithWindows.Checked = True

        ' Flags are stored as Boolean.ToString text, so only the text True checks a box. A missing
        ' or False value leaves the box as it was and raises no handler.
        If ReadUserRegValue(AppRegKey & "\Settings", "TopMost") = "True" Then chkTopMost.Checked = True

        If ReadUserRegValue(AppRegKey & "\Settings", "WindowTransparent") = "True" Then chkWindowColorTransparent.Checked = True

        ' An empty alpha value means no saved colour, so the dialog falls back to white. When
        ' alpha is present, R, G and B must also hold numbers from 0 to 255.
        ' btnWindowBackgroundColor_Click writes all four together, for example A 255, R 0, G 128,
        ' B 0.
        If ReadUserRegValue(AppRegKey & "\Settings", "WindowColorA") <> "" Then
            windowColorDialog.Color = Color.FromArgb(Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "WindowColorA")), _
                Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "WindowColorR")), _
                Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "WindowColorG")), _
                Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "WindowColorB")))
        Else
            ' This white is also what chkWindowColorTransparent_CheckedChanged restores when
            ' transparency is turned off and no colour was ever saved.
            windowColorDialog.Color = Color.White
        End If

        ' Same four-channel pattern for the tree view's text colour, defaulting to black.
        ' btnFontColor_Click writes these values.
        If ReadUserRegValue(AppRegKey & "\Settings", "FontColorA") <> "" Then
            fontColorDialog.Color = Color.FromArgb(Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "FontColorA")), _
                Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "FontColorR")), _
                Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "FontColorG")), _
                Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "FontColorB")))
        Else
            fontColorDialog.Color = Color.Black
        End If

        ' FontSize is parsed with Convert.ToSingle in the current culture, matching how
        ' Font.Size.ToString wrote it. FontStyle comes back as the integer of the flags enum, for
        ' example 3 for Bold plus Italic.
        If ReadUserRegValue(AppRegKey & "\Settings", "FontName") <> "" Then
            fontDialog.Font = New Font(ReadUserRegValue(AppRegKey & "\Settings", "FontName"), _
                Convert.ToSingle(ReadUserRegValue(AppRegKey & "\Settings", "FontSize")), _
                CType(CInt(ReadUserRegValue(AppRegKey & "\Settings", "FontStyle")), Drawing.FontStyle), _
                GraphicsUnit.Point)
        Else
            ' With no saved font, the dialog starts from the tree view's current font, so
            ' cancelling the font dialog later reapplies that same font.
            fontDialog.Font = mainForm.tvwMain.Font
        End If

        ' Checking this box raises chkShowBalloons_CheckedChanged, which sets showBalloons before
        ' the timer test at the end of Load. If the stored value is not True, showBalloons keeps
        ' whatever value it already had.
        If ReadUserRegValue(AppRegKey & "\Settings", "ShowBalloons") = "True" Then chkShowBalloons.Checked = True

        ' These eleven boxes each mirror one stored flag. Checking one raises its handler, which
        ' sets the matching shared flag and reset. An unchecked box raises nothing, so its shared
        ' flag keeps its earlier value.
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayOSInfo") = "True" Then chkDisplayOSInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayOwnerInfo") = "True" Then chkDisplayOwnerInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayUptime") = "True" Then chkDisplayUptime.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayMemoryInfo") = "True" Then chkDisplayMemoryInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayPagingFileInfo") = "True" Then chkDisplayPagingFileInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayHardDrivesInfo") = "True" Then chkDisplayHardDrivesInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayCDRomDrivesInfo") = "True" Then chkDisplayCDRomDrivesInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayRemovableDrivesInfo") = "True" Then chkDisplayRemovableDrivesInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "ExcludeDrivesAandB") = "True" Then chkExcludeDrivesAandB.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayNetworkInfo") = "True" Then chkDisplayNetworkInfo.Checked = True
        If ReadUserRegValue(AppRegKey & "\Settings", "DisplayCPUInfo") = "True" Then chkDisplayCPUInfo.Checked = True

        ' A stored opacity must lie within the trackbar's Minimum to Maximum range, or setting
        ' Value throws. With nothing stored, the slider starts at 100. Setting Value in code does
        ' not raise Scroll, so loading does not change mainForm.Opacity.
        If ReadUserRegValue(AppRegKey & "\Settings", "WindowOpacity") <> "" Then
            tbrOpacity.Value = Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings", "WindowOpacity"))
        Else
            tbrOpacity.Value = 100
        End If
        ' The #,##0 format prints a whole number with group separators, so a value of 75 reads
        ' Window Opacity: 75 %.
        lblOpacity.Text = "Window Opacity: " & tbrOpacity.Value.ToString("#,##0") & " %"

        ' The welcome balloon is shown by balloonTimer_Tick once the timer fires, not during Load
        ' itself.
        If showBalloons = True Then
            balloonTimer.Start()
        End If

    End Sub

    '========================================
    '= CheckBox Events                      =
    '========================================

    Private Sub chkStartWithWindows_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkStartWithWindows.CheckedChanged

        'UPDATES: Oct. 11, 2003 - Original code.

        If chkStartWithWindows.Checked = True Then
            ' The path is wrapped in double quotes so a path containing spaces stays a single
            ' command, and so it matches the comparison in Load exactly.
            WriteSystemRegValue(RunRegKey, "PCSummarizer 2005", Chr(34) & Application.ExecutablePath & Chr(34))
        Else
            ' Once the value is emptied and removed, the comparison in Load fails and the box
            ' loads unchecked.
            WriteSystemRegValue(RunRegKey, "PCSummarizer 2005", "")
            DeleteSystemRegValue(RunRegKey, "PCSummarizer 2005")
        End If

    End Sub

    ''' <summary>
    ''' Saves the choice and applies it to the main form at once. reset is left unchanged here.
    ''' </summary>
    Private Sub chkTopMost_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkTopMost.CheckedChanged

        'PURPOSE: Determine if form is top most.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "TopMost", chkTopMost.Checked.ToString)
        mainForm.TopMost = chkTopMost.Checked

    End Sub

    ''' <summary>
    ''' When checked, the main form and its tree turn Bisque. When cleared, they take the colour
    ''' held by windowColorDialog, which Load filled from the registry or set to white.
    ''' </summary>
    Private Sub chkWindowColorTransparent_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkWindowColorTransparent.CheckedChanged

        'PURPOSE: Set the main Windows color and tree view backcolor to the transparent color of Bisque.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "WindowTransparent", chkWindowColorTransparent.Checked.ToString)
        ' The colour button works only while transparency is off, because the Bisque branch would
        ' hide any colour picked with it.
        btnWindowBackgroundColor.Enabled = (Not chkWindowColorTransparent.Checked)
        If chkWindowColorTransparent.Checked Then
            mainForm.BackColor = Color.Bisque
        Else
            mainForm.BackColor = windowColorDialog.Color
        End If
        ' The tree copies the form's colour in both branches, so the two always match after this
        ' handler runs.
        mainForm.tvwMain.BackColor = mainForm.BackColor
        reset = True
    End Sub

    ''' <summary>
    ''' ShowDialog's result is not checked. After Cancel the dialog still holds its previous colour,
    ''' which is then applied and stored again unchanged.
    ''' </summary>
    Private Sub btnWindowBackgroundColor_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnWindowBackgroundColor.Click

        'PURPOSE: Set the main Windows color and tree view backcolor to the selected color.

        'UPDATES: Oct. 11, 2003 - Original code.

        windowColorDialog.ShowDialog()
        mainForm.BackColor = windowColorDialog.Color
        mainForm.tvwMain.BackColor = mainForm.BackColor
        ' Each channel is written as a decimal byte string, the form Load parses back. Opaque
        ' green, for example, stores A 255, R 0, G 128, B 0.
        WriteUserRegValue(AppRegKey & "\Settings", "WindowColorA", windowColorDialog.Color.A.ToString)
        WriteUserRegValue(AppRegKey & "\Settings", "WindowColorR", windowColorDialog.Color.R.ToString)
        WriteUserRegValue(AppRegKey & "\Settings", "WindowColorG", windowColorDialog.Color.G.ToString)
        WriteUserRegValue(AppRegKey & "\Settings", "WindowColorB", windowColorDialog.Color.B.ToString)
        reset = True
    End Sub

    ''' <summary>
    ''' As with the colour buttons, the font is applied and saved whether the dialog was accepted or
    ''' cancelled.
    ''' </summary>
    Private Sub btnWindowFont_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnWindowFont.Click

        'PURPOSE: Set the tree view main for the selected font.

        'UPDATES: Oct. 11, 2003 - Original code.

        fontDialog.ShowDialog()
        mainForm.tvwMain.Font = fontDialog.Font
        WriteUserRegValue(AppRegKey & "\Settings", "FontName", fontDialog.Font.Name)
        WriteUserRegValue(AppRegKey & "\Settings", "FontSize", fontDialog.Font.Size.ToString)
        ' The style is stored as the integer of the FontStyle flags; for example, Bold 1 plus
        ' Underline 4 gives 5, which Load casts back to FontStyle.
        WriteUserRegValue(AppRegKey & "\Settings", "FontStyle", Convert.ToString(CInt(fontDialog.Font.Style)))
        reset = True

    End Sub

    ''' <summary>
    ''' Only the tree's text colour changes here, and reset is left unchanged, unlike in the
    ''' background colour and font handlers.
    ''' </summary>
    Private Sub btnFontColor_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnFontColor.Click

        'UPDATES: Oct. 11, 2003 - Original code.

        fontColorDialog.ShowDialog()
        mainForm.tvwMain.ForeColor = fontColorDialog.Color
        WriteUserRegValue(AppRegKey & "\Settings", "FontColorA", fontColorDialog.Color.A.ToString)
        WriteUserRegValue(AppRegKey & "\Settings", "FontColorR", fontColorDialog.Color.R.ToString)
        WriteUserRegValue(AppRegKey & "\Settings", "FontColorG", fontColorDialog.Color.G.ToString)
        WriteUserRegValue(AppRegKey & "\Settings", "FontColorB", fontColorDialog.Color.B.ToString)

    End Sub

    ''' <summary>
    ''' Each display checkbox handler follows one pattern: store Checked as True or False text, copy
    ''' it into the matching shared flag, and set reset.
    ''' </summary>
    Private Sub chkDisplayOSInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayOSInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayOSInfo", chkDisplayOSInfo.Checked.ToString)
        showOS = chkDisplayOSInfo.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern for the owner flag, showOwner.
    ''' </summary>
    Private Sub chkDisplayOwnerInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayOwnerInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayOwnerInfo", chkDisplayOwnerInfo.Checked.ToString)
        showOwner = chkDisplayOwnerInfo.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern for showMemory.
    ''' </summary>
    Private Sub chkDisplayMemoryInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayMemoryInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayMemoryInfo", chkDisplayMemoryInfo.Checked.ToString)
        showMemory = chkDisplayMemoryInfo.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern for showPagingFile.
    ''' </summary>
    Private Sub chkDisplayPagingFileInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayPagingFileInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayPagingFileInfo", chkDisplayPagingFileInfo.Checked.ToString)
        showPagingFile = chkDisplayPagingFileInfo.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern for showHardDrives.
    ''' </summary>
    Private Sub chkDisplayHardDrivesInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayHardDrivesInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayHardDrivesInfo", chkDisplayHardDrivesInfo.Checked.ToString)
        showHardDrives = chkDisplayHardDrivesInfo.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern for showCDRomDrives.
    ''' </summary>
    Private Sub chkDisplayCDRomDrivesInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayCDRomDrivesInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayCDRomDrivesInfo", chkDisplayCDRomDrivesInfo.Checked.ToString)
        showCDRomDrives = chkDisplayCDRomDrivesInfo.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern for showRemovableDrives.
    ''' </summary>
    Private Sub chkDisplayRemovableDrivesInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayRemovableDrivesInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayRemovableDrivesInfo", chkDisplayRemovableDrivesInfo.Checked.ToString)
        showRemovableDrives = chkDisplayRemovableDrivesInfo.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern, but this option works the other way round: True means drives A:\ and B:\ are
    ''' excluded, as the option's balloon text says.
    ''' </summary>
    Private Sub chkExcludeDrivesAandB_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkExcludeDrivesAandB.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "ExcludeDrivesAandB", chkExcludeDrivesAandB.Checked.ToString)
        excludeDrivesAandB = chkExcludeDrivesAandB.Checked
        reset = True

    End Sub

    ''' <summary>
    ''' Same pattern for showCPU.
    ''' </summary>
    Private Sub chkDisplayCPUInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayCPUInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayCPUInfo", chkDisplayCPUInfo.Checked.ToString)
        showCPU = chkDisplayCPUInfo.Checked
        reset = True

    End Sub

    '========================================
    '= RadioButton Events                   =
    '========================================

    Private Sub rbn_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles _
        rbnBytes.CheckedChanged, _
        rbnKilobytes.CheckedChanged, _
        rbnMegabytes.CheckedChanged, _
        rbnGigabytes.CheckedChanged

        'PURPOSE: Size option selected.

        'UPDATES: 
        '   Oct. 11, 2003 - Original code.
        '   Nov.  3, 2003 - Changed to check and update radio buttons.

        If rbnBytes.Checked = True Then
            ' One handler serves all four buttons. Choosing a new option raises it twice, once for
            ' the button being cleared and once for the button being set. Because the chain tests
            ' the current state, both calls store the same value.
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Bytes")
        ElseIf rbnKilobytes.Checked = True Then
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Kilobytes")
        ElseIf rbnMegabytes.Checked = True Then
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Megabytes")
        ElseIf rbnGigabytes.Checked = True Then
            WriteUserRegValue(AppRegKey & "\Settings", "DisplaySize", "Gigabytes")
        End If

        ' showSize is read back from the registry rather than set directly, so it holds the stored
        ' text. If no button is checked, nothing is written and the previously stored value is
        ' read.
        showSize = ReadUserRegValue(AppRegKey & "\Settings", "DisplaySize")

        reset = True

    End Sub

    '========================================
    '= TrackBar Events                      =
    '========================================

    Private Sub tbrOpacity_Scroll( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles tbrOpacity.Scroll

        'PURPOSE: Set the forms opacity.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "WindowOpacity", tbrOpacity.Value.ToString)
        ' Dividing an Integer by 100 with / gives a Double, so 75 sets Opacity to 0.75 and 100
        ' makes the window fully opaque. The value is saved on every Scroll event, not only when
        ' the slider is released.
        mainForm.Opacity = tbrOpacity.Value / 100
        lblOpacity.Text = "Window Opacity: " & tbrOpacity.Value.ToString("#,##0") & " %"

    End Sub

    '========================================
    '= CheckBox Events (Contniued...)       =
    '========================================

    Private Sub chkDisplayNetworkInfo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayNetworkInfo.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayNetworkInfo", chkDisplayNetworkInfo.Checked.ToString)
        ' Same display-checkbox pattern for showNetwork.
        showNetwork = chkDisplayNetworkInfo.Checked
        reset = True

    End Sub

    Private Sub chkDisplayUptime_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayUptime.CheckedChanged

        'PURPOSE: To display/hide information in the tree view.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "DisplayUptime", chkDisplayUptime.Checked.ToString)
        ' Same display-checkbox pattern for showUptime.
        showUptime = chkDisplayUptime.Checked
        reset = True

    End Sub

    Private Sub chkShowBalloons_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles chkShowBalloons.CheckedChanged

        'PURPOSE: To hide balloon touhtips.

        'UPDATES: Oct. 11, 2003 - Original code.

        WriteUserRegValue(AppRegKey & "\Settings", "ShowBalloons", chkShowBalloons.Checked.ToString)
        ' Only the flag changes. The balloon timer is not started or stopped here, and a tip
        ' already showing stays until the next MouseLeave. The new setting applies from the next
        ' MouseEnter.
        showBalloons = chkShowBalloons.Checked

    End Sub

    '========================================
    '= Mouse Events                         =
    '========================================

    Private Sub chkStartWithWindows_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkStartWithWindows.MouseEnter

        ' Every MouseEnter handler in this form has this shape: it shows a titled info balloon
        ' anchored at its own control, and only while showBalloons is True.
        If showBalloons = True Then _
            ShowBalloonTip(chkStartWithWindows, _
                "Start with Windows", _
                "Selecting this option will cause PCSummarizer 2005 to " & _
                "start every time Windows is started.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    ''' <summary>
    ''' Every MouseLeave handler hides the balloon without testing showBalloons, so a tip shown
    ''' before balloons were turned off is still removed.
    ''' </summary>
    Private Sub chkStartWithWindows_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkStartWithWindows.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Help for the top-most option, which takes effect on the main form as soon as it is toggled.
    ''' </summary>
    Private Sub chkTopMost_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkTopMost.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(chkTopMost, _
                "Keep PCSummarizer 2005 on top of other windows.", _
                "Selecting this option will prevent other windows from " & _
                "hiding PCSummarizer 2005 from your view.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkTopMost_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkTopMost.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' The tip text describes the Bisque background that chkWindowColorTransparent_CheckedChanged
    ''' applies.
    ''' </summary>
    Private Sub chkWindowColorTransparent_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkWindowColorTransparent.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkWindowColorTransparent, _
                "Transparent window color", _
                "Selecting this option will make the background of the " & _
                "information window transparent, enabling you to easily " & _
                "see what is going on behind it.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkWindowColorTransparent_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkWindowColorTransparent.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Because the test reads showBalloons, this tip appears only when the option it explains is
    ''' already on.
    ''' </summary>
    Private Sub chkShowBalloons_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkShowBalloons.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(chkShowBalloons, _
                "Show balloon tips", _
                "Selecting this option will allow PCSummarizer 2005 to " & _
                "use these type of balloon tips to provide help and " & _
                "useful tips while you use the application.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkShowBalloons_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkShowBalloons.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Help for the button that applies and saves the background colour. That button is disabled
    ''' while transparency is on.
    ''' </summary>
    Private Sub btnWindowBackgroundColor_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnWindowBackgroundColor.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.btnWindowBackgroundColor, _
                "Window color", _
                "Clicking this button will allow you to set the background " & _
                "color of the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub btnWindowBackgroundColor_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnWindowBackgroundColor.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Help for the font button, whose handler applies the chosen font to the tree view and saves
    ''' it.
    ''' </summary>
    Private Sub btnWindowFont_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnWindowFont.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.btnWindowFont, _
                "Window font", _
                "Clicking this button will allow you to set the font of " & _
                "the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub btnWindowFont_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnWindowFont.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Help for the text colour button. That change is applied without setting reset.
    ''' </summary>
    Private Sub btnFontColor_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnFontColor.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.btnFontColor, _
                "Font color", _
                "Clicking this button will allow you to set the font color " & _
                "of the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub btnFontColor_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnFontColor.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Tip for the opacity slider. If the form is moved while it shows, frmOptions_Move hides it.
    ''' </summary>
    Private Sub tbrOpacity_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles tbrOpacity.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.tbrOpacity, _
                "Window opacity", _
                "This slider allows you to set the opacity of " & _
                "the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub tbrOpacity_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles tbrOpacity.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' The four size tips differ only in the unit named. All four buttons share rbn_CheckedChanged
    ''' for saving.
    ''' </summary>
    Private Sub rbnBytes_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnBytes.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.rbnBytes, _
                "Display size in bytes", _
                "Selecting this option will cause all size displays in " & _
                "the information window to be in bytes.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub rbnBytes_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnBytes.MouseLeave

        HideBalloonTip()

    End Sub

    Private Sub rbnKilobytes_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnKilobytes.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.rbnKilobytes, _
                "Display size in kilobytes", _
                "Selecting this option will cause all size displays in " & _
                "the information window to be in kilobytes.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub rbnKilobytes_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnKilobytes.MouseLeave

        HideBalloonTip()

    End Sub

    Private Sub rbnMegabytes_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnMegabytes.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.rbnMegabytes, _
                "Display size in megabytes", _
                "Selecting this option will cause all size displays in " & _
                "the information window to be in megabytes.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub rbnMegabytes_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnMegabytes.MouseLeave

        HideBalloonTip()

    End Sub

    Private Sub rbnGigabytes_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnGigabytes.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.rbnGigabytes, _
                "Display size in gigabytes", _
                "Selecting this option will cause all size displays in " & _
                "the information window to be in gigabytes.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub rbnGigabytes_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles rbnGigabytes.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Tip for the operating system option, whose CheckedChanged handler sets showOS.
    ''' </summary>
    Private Sub chkDisplayOSInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayOSInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayOSInfo, _
                "Display Windows information", _
                "Selecting this option will display information about " & _
                "your operating system in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayOSInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayOSInfo.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Tip for the owner option, whose handler sets showOwner.
    ''' </summary>
    Private Sub chkDisplayOwnerInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayOwnerInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayOwnerInfo, _
                "Display owner information", _
                "Selecting this option will display information about " & _
                "the systems' registered user in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayOwnerInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayOwnerInfo.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Tip for the uptime option, whose handler sets showUptime.
    ''' </summary>
    Private Sub chkDisplayUptime_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayUptime.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayUptime, _
                "Display system uptime", _
                "Selecting this option will display the time since the system was started up " & _
                "in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayUptime_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayUptime.MouseLeave

        HideBalloonTip()

    End Sub

    Private Sub chkDisplayMemoryInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayMemoryInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayMemoryInfo, _
                "Display memory information", _
                "Selecting this option will display information about " & _
                "your systems' memory (RAM) in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayMemoryInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayMemoryInfo.MouseLeave

        HideBalloonTip()

    End Sub

    Private Sub chkDisplayPagingFileInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayPagingFileInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayPagingFileInfo, _
                "Display paging file information", _
                "Selecting this option will display information about " & _
                "your systems' paging file in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayPagingFileInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayPagingFileInfo.MouseLeave

        HideBalloonTip()

    End Sub

    Private Sub chkDisplayHardDrivesInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayHardDrivesInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayHardDrivesInfo, _
                "Display hard drives information", _
                "Selecting this option will display information about " & _
                "your systems' hard drives in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayHardDrivesInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayHardDrivesInfo.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Tip for the CD-ROM option, whose handler sets showCDRomDrives.
    ''' </summary>
    Private Sub chkDisplayCDRomDrivesInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayCDRomDrivesInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayCDRomDrivesInfo, _
                "Display cd-rom drives information", _
                "Selecting this option will display information about " & _
                "your systems' active cd-rom drives in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayCDRomDrivesInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayCDRomDrivesInfo.MouseLeave

        HideBalloonTip()

    End Sub

    Private Sub chkDisplayRemovableDrivesInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayRemovableDrivesInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayRemovableDrivesInfo, _
                "Display removable drives information", _
                "Selecting this option will display information about " & _
                "your systems' active removable drives in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayRemovableDrivesInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayRemovableDrivesInfo.MouseLeave

        HideBalloonTip()

    End Sub


    Private Sub chkExcludeDrivesAandB_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkExcludeDrivesAandB.MouseEnter

        ' Tip for the exclusion option. When checked, A:\ and B:\ are left out of the monitored
        ' removable drives.
        If showBalloons = True Then _
            ShowBalloonTip(Me.chkExcludeDrivesAandB, _
                "Exclude drives A:\ and B:\", _
                "Selecting this option will exclude drives A:\ and B:\ " & _
                "from the list of monitored removable drives. This will prevent " & _
                "PCSummarizer 2005 from continuously checking the stiffy drives for media.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkExcludeDrivesAandB_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkExcludeDrivesAandB.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Tip for the network option, whose handler sets showNetwork.
    ''' </summary>
    Private Sub chkDisplayNetworkInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayNetworkInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayNetworkInfo, _
                "Display network information", _
                "Selecting this option will display information about " & _
                "your systems' active network connections in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayNetworkInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayNetworkInfo.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Tip for the CPU option, whose handler sets showCPU.
    ''' </summary>
    Private Sub chkDisplayCPUInfo_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayCPUInfo.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.chkDisplayCPUInfo, _
                "Display CPU information", _
                "Selecting this option will display information about " & _
                "your systems' CPUs in the information display.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub chkDisplayCPUInfo_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles chkDisplayCPUInfo.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' btnOK_Click only closes the form, because every setting has already been saved by its own
    ''' handler.
    ''' </summary>
    Private Sub btnOK_MouseEnter( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnOK.MouseEnter

        If showBalloons = True Then _
            ShowBalloonTip(Me.btnOK, _
                "OK button", _
                "Clicking this button will close the form.", _
                BalloonToolTip.ttIconType.TTIconInfo)

    End Sub

    Private Sub btnOK_MouseLeave( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles btnOK.MouseLeave

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Any open balloon is hidden when the form moves, whichever control it was shown for.
    ''' </summary>
    Private Sub frmOptions_Move( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles MyBase.Move

        HideBalloonTip()

    End Sub

    ''' <summary>
    ''' Shows one general tip anchored at the form itself, then stops the timer. The tip therefore
    ''' appears once for each Load that started the timer.
    ''' </summary>
    Private Sub balloonTimer_Tick( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles balloonTimer.Tick

        ShowBalloonTip(Me, _
            "Balloon Tips", _
            "Move your mouse cursor over the form elements to see information about each element.", _
            BalloonToolTip.ttIconType.TTIconInfo)

        ' Stopping after the first tick keeps the welcome tip from reappearing at every interval.
        balloonTimer.Stop()

    End Sub

End Class
