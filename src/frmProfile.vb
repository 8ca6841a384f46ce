''' <summary>
''' Shows live statistics for the process held by the cpuProfile control: a timer drives UpdateInfo,
''' which refreshes the labels, and picIcon_Paint draws the process's associated icon. Window
''' position, opacity and the top-most choice are saved to and restored from the user registry under
''' AppRegKey. Load restores the settings, refreshes once and may start a one-shot balloon timer.
''' Close saves the settings, and Closing stops this form's timer and both cpuProfile timers and
''' disposes the cached icon. Hovering makes the window fully opaque, and when showBalloons is set
''' each control shows its own balloon tip.
''' </summary>
Public Class frmProfile
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Settings are saved before Close while every control still exists; SaveSettings walks the
        ' whole control tree starting from the form itself.
        SaveSettings(Me)
        Me.Close()

    End Sub

    Private Sub timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer.Tick
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' Cached by picIcon_Paint on the first successful lookup and disposed in frmProfile_Closing;
    ''' while it stays Nothing, UpdateInfo keeps repainting picIcon so the lookup is retried on
    ''' every tick.
    ''' </summary>
    Private _appIcon As System.Drawing.Icon

    ''' <summary>
    ''' Each statistic has its own Try block, so a property that throws leaves only that label stale
    ''' and the remaining labels still update.
    ''' </summary>
    Private Sub UpdateInfo()
        If _appIcon Is Nothing Then picIcon.Refresh()

        Dim p As Process = cpuProfile.Process
        Try
            ' Refresh discards values the Process object has cached, so the reads below return
            ' current figures instead of those from the first read.
            p.Refresh()
        Catch
        End Try
        Try
            ' When MainModule cannot be read, ProcessName is used instead, which has no file
            ' extension.
            lblFileName.Text = p.MainModule.ModuleName
        Catch

            Try
                lblFileName.Text = p.ProcessName
            Catch
            End Try
        End Try
        Try
            lblProcessID.Text = p.Id.ToString("#,##0")
        Catch
        End Try
        Try
            If Not p.HasExited Then
                lblProcessStatus.ForeColor = Me.ForeColor
                lblProcessStatus.Text = "Running..."
            Else
                lblProcessStatus.ForeColor = System.Drawing.Color.Red
                lblProcessStatus.Text = "Process exited!"
            End If
        Catch
        End Try
        Try
            ' Local now minus StartTime. Example: started 26 h 5 min 3 s ago gives Days 1 and
            ' Hours 2, shown as "1 day, 02:05:03"; any other day count, including 0, uses "days".
            Dim runningTime As TimeSpan = Now.Subtract(p.StartTime)
            If runningTime.Days = 1 Then
                lblRunningTime.Text = runningTime.Days & " day, " & runningTime.Hours.ToString("00") & ":" & runningTime.Minutes.ToString("00") & ":" & runningTime.Seconds.ToString("00")
            Else
                lblRunningTime.Text = runningTime.Days & " days, " & runningTime.Hours.ToString("00") & ":" & runningTime.Minutes.ToString("00") & ":" & runningTime.Seconds.ToString("00")
            End If
        Catch
        End Try
        Try
            lblProcessPriority.Text = p.PriorityClass.ToString
        Catch
        End Try
        Try
            ' WorkingSet64 is in bytes, so dividing by 1024 gives kilobytes; 5,242,880 bytes shows
            ' as "5,120.00 KB".
            lblMemoryUsage.Text = (p.WorkingSet64 / 1024).ToString("#,##0.00") & " KB"
        Catch
        End Try
        Try
            lblThreadCount.Text = p.Threads.Count.ToString("#,##0")
        Catch
        End Try
        Try
            lblHandleCount.Text = p.HandleCount.ToString("#,##0")
        Catch
        End Try
        Try
            ' Processes without a main window report an empty title, which is shown as "No Title".
            If p.MainWindowTitle = "" Then
                lblWindowTitle.Text = "No Title"
            Else
                lblWindowTitle.Text = p.MainWindowTitle
            End If
        Catch
        End Try
        Try
            ' AverageCPU is computed inside cpuProfile; this form only formats it with two
            ' decimals and a percent sign.
            lblAverageCPUUsage.Text = cpuProfile.AverageCPU.ToString("#,##0.00") & " %"
        Catch
        End Try
        Try
            ' Once the process has exited, all three timers stop, so neither this form nor the
            ' graph keeps polling it and the last figures stay on screen.
            If p.HasExited Then
                timer.Stop()
                cpuProfile.timer.Stop()
                cpuProfile.instanceTimer.Stop()
            End If
        Catch
        End Try
        Try
            ' A missing Process object is handled like an exited process: the status turns red and
            ' all three timers stop.
            If p Is Nothing Then
                lblProcessStatus.ForeColor = System.Drawing.Color.Red
                lblProcessStatus.Text = "Process exited!"
                timer.Stop()
                cpuProfile.timer.Stop()
                cpuProfile.instanceTimer.Stop()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every repaint, including those forced by UpdateInfo. A failure such as an unreadable
    ''' MainModule, or DrawIcon given a Nothing icon, is caught and leaves a blank background.
    ''' </summary>
    Private Sub picIcon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picIcon.Paint

        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            e.Graphics.Clear(picIcon.BackColor)
            If _appIcon Is Nothing Then
                ' The lookup runs only when the lowercased full path contains ".exe" anywhere, so
                ' "APP.EXE" matches; the result is cached so later paints skip the lookup.
                If cpuProfile.Process.MainModule.FileName.ToLower.IndexOf(".exe") <> -1 Then _appIcon = modFileIcons.GetAssociatedFileIconAsIcon(cpuProfile.Process.MainModule.FileName, False)
            End If
            e.Graphics.DrawIcon(_appIcon, 0, 0)
        Catch
            e.Graphics.Clear(picIcon.BackColor)
        End Try

    End Sub

    Private Sub frmProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.picIcon.Location = New System.Drawing.Point(12, 27)
        Catch
        End Try

        Me.Text = "PCSummarizer 2005 - Visit TormeRix.example to get it!"
        ' LoadSettings runs before the first UpdateInfo. Restoring tbrOpacity or chkTopMost to a
        ' different value raises their change handlers, which apply Opacity and TopMost.
        LoadSettings(Me)
        UpdateInfo()
        ' The balloon timer is one-shot: its Tick handler stops it after showing the introductory
        ' tip.
        If showBalloons Then balloonTimer.Start()

    End Sub

    ''' <summary>
    ''' Recurses through every control, matching by exact runtime type name, so subclasses of
    ''' TrackBar or CheckBox are not matched. Each match writes under a subkey named after that
    ''' control's Name, and write errors are swallowed.
    ''' </summary>
    Private Sub SaveSettings(ByVal parent As Control)

        If parent.GetType.ToString = "TormeRix.PCSummarizer2005.frmProfile" Then
            Try
                WriteUserRegValue(AppRegKey & "\Settings\" & Me.Name, "WindowState", Convert.ToInt32(Me.WindowState).ToString)
                ' WindowState is always written, but size and position only in the Normal state,
                ' so minimized or maximized bounds never replace the normal ones.
                If Me.WindowState = FormWindowState.Normal Then
                    WriteUserRegValue(AppRegKey & "\Settings\" & Me.Name, "Width", Me.Width.ToString)
                    WriteUserRegValue(AppRegKey & "\Settings\" & Me.Name, "Height", Me.Height.ToString)
                    WriteUserRegValue(AppRegKey & "\Settings\" & Me.Name, "Top", Me.Top.ToString)
                    WriteUserRegValue(AppRegKey & "\Settings\" & Me.Name, "Left", Me.Left.ToString)
                End If
            Catch ex As Exception
            End Try
        ElseIf parent.GetType.ToString = "System.Windows.Forms.TrackBar" Then
            Try
                Dim trk As System.Windows.Forms.TrackBar = CType(parent, TrackBar)
                WriteUserRegValue(AppRegKey & "\Settings\" & trk.Name, "Value", trk.Value.ToString)
            Catch ex As Exception
            End Try
        ElseIf parent.GetType.ToString = "System.Windows.Forms.CheckBox" Then
            Try
                Dim chk As System.Windows.Forms.CheckBox = CType(parent, CheckBox)
                WriteUserRegValue(AppRegKey & "\Settings\" & chk.Name, "Checked", chk.Checked.ToString)
            Catch ex As Exception
            End Try
        End If
        For Each childControl As Control In parent.Controls
            SaveSettings(childControl)
        Next

    End Sub

    ''' <summary>
    ''' Mirrors SaveSettings' walk, but for the form only Top and Left are read back. Any TrackBar
    ''' or CheckBox found loads its value into tbrOpacity or chkTopMost.
    ''' </summary>
    Private Sub LoadSettings(ByVal parent As Control)

        If parent.GetType.ToString = "TormeRix.PCSummarizer2005.frmProfile" Then
            Try
                Me.Top = Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings\" & Me.Name, "Top"))
                Me.Left = Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings\" & Me.Name, "Left"))
            Catch ex As Exception
            End Try
        ElseIf parent.GetType.ToString = "System.Windows.Forms.TrackBar" Then
            Try
                tbrOpacity.Value = Convert.ToInt32(ReadUserRegValue(AppRegKey & "\Settings\" & tbrOpacity.Name, "Value"))
            Catch ex As Exception
                ' A missing or unconvertible value falls back to 100, which
                ' tbrOpacity_ValueChanged turns into Opacity 1.0.
                tbrOpacity.Value = 100
            End Try
        ElseIf parent.GetType.ToString = "System.Windows.Forms.CheckBox" Then
            Try
                chkTopMost.Checked = Convert.ToBoolean(ReadUserRegValue(AppRegKey & "\Settings\" & chkTopMost.Name, "Checked"))
            Catch ex As Exception
                ' The fallback keeps the window on top when no stored choice can be read.
                chkTopMost.Checked = True
            End Try
        End If
        For Each childControl As Control In parent.Controls
            LoadSettings(childControl)
        Next

    End Sub

    Private Sub chkTopMost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTopMost.CheckedChanged

        Me.TopMost = chkTopMost.Checked

    End Sub

    Private Sub tbrOpacity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrOpacity.ValueChanged

        ' The slider value is a percentage; 75 becomes Opacity 0.75 and the label shows "Window
        ' Opacity: 75 %".
        Me.Opacity = tbrOpacity.Value / 100
        lblOpacity.Text = "Window Opacity: " & tbrOpacity.Value.ToString("#,##0") & " %"

    End Sub

    Private Sub App_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover, btnClose.MouseHover, tbrOpacity.MouseHover, chkTopMost.MouseHover, lblOpacity.MouseHover, cpuProfile.MouseHover, lblProcessStatus.MouseHover, lblRunningTime.MouseHover, lblProcessPriority.MouseHover, Label1.MouseHover, Label3.MouseHover, Label4.MouseHover, Label5.MouseHover, Label6.MouseHover, Label7.MouseHover, Label8.MouseHover, Label9.MouseHover, Label11.MouseHover, lblFileName.MouseHover, lblProcessID.MouseHover, lblThreadCount.MouseHover, lblHandleCount.MouseHover, lblMemoryUsage.MouseHover, lblHeader.MouseHover, picIcon.MouseHover
        ' Hovering any listed control makes the window fully opaque so it can be read, whatever
        ' the slider says.
        Me.Opacity = 1
    End Sub

    Private Sub App_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, btnClose.MouseLeave, tbrOpacity.MouseLeave, chkTopMost.MouseLeave, lblOpacity.MouseLeave, cpuProfile.MouseLeave, lblProcessStatus.MouseLeave, lblRunningTime.MouseLeave, lblProcessPriority.MouseLeave, Label1.MouseLeave, Label3.MouseLeave, Label4.MouseLeave, Label5.MouseLeave, Label6.MouseLeave, Label7.MouseLeave, Label8.MouseLeave, Label9.MouseLeave, Label11.MouseLeave, lblFileName.MouseLeave, lblProcessID.MouseLeave, lblThreadCount.MouseLeave, lblHandleCount.MouseLeave, lblMemoryUsage.MouseLeave, lblHeader.MouseLeave, picIcon.MouseLeave
        ' Leaving restores the slider's opacity and hides any balloon; moving between child
        ' controls raises a leave on one and a hover on the next.
        Me.Opacity = tbrOpacity.Value / 100
        HideBalloonTip()
    End Sub

    Private Sub tbrOpacity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrOpacity.MouseEnter

        If showBalloons Then
            ' Each MouseEnter handler below follows this pattern: the tip appears only when
            ' showBalloons is set and is hidden again by App_MouseLeave or frmProfile_Move.
            ShowBalloonTip(Me.tbrOpacity, "Window opacity", "Use this slider to set the opacity of the window.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub chkTopMost_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTopMost.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.chkTopMost, "Window on top", "Selecting this option will keep this window on top of all others, even if it does not have focus.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub btnClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.btnClose, "Close button", "Click this button at any time to close this window.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub cpuProfile_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpuProfile.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.cpuProfile, "Process CPU usage", "This graph displays the CPU usage of the process being profiled.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub frmProfile_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move

        ' Any open balloon tip is hidden whenever the form is moved.
        HideBalloonTip()

    End Sub

    Private Sub picIcon_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picIcon.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.picIcon, "File icon", "This is the associated icon of the process being profiled.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblFileName_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFileName.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblFileName, "File name", "This is the executable file of the process being profiled.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblHandleCount_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHandleCount.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblHandleCount, "Handle count", "This is the current number of handles associated with the process being profiled.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblMemoryUsage_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMemoryUsage.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblMemoryUsage, "Memory usage", "This is the amount of physical memory (RAM), in kilobytes, currently allocated to the process being profiled.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblProcessID_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblProcessID.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblProcessID, "Process ID", "This is the ID that Windows assigned to the process when the process started.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblProcessPriority_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblProcessPriority.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblProcessPriority, "Process priority", "This is the priority at which this process executes on your system.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblProcessStatus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblProcessStatus.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblProcessStatus, "Process status", "This is the current status of the process.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblRunningTime_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRunningTime.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblRunningTime, "Running time", "This is the time that has elapsed since this process was started.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblThreadCount_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblThreadCount.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblThreadCount, "Thread count", "This is the number of threads currently executing within the process.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub lblWindowTitle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWindowTitle.MouseEnter

        If showBalloons Then
            ShowBalloonTip(Me.lblWindowTitle, "Window title", "This is the title of the processes' active window. Many processes on your system will not show a title.", BalloonToolTip.ttIconType.TTIconInfo)
        End If

    End Sub

    Private Sub balloonTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles balloonTimer.Tick
        ' Targets the form itself rather than one control; stopping the timer inside its own Tick
        ' makes this tip appear once per load.
        ShowBalloonTip(Me, "Balloon Tips", "Move your mouse cursor over the form elements to see information about each element.", BalloonToolTip.ttIconType.TTIconInfo)
        balloonTimer.Stop()
    End Sub

    ''' <summary>
    ''' Each Stop has its own Try so a failure in one does not skip the rest. The cached icon is
    ''' disposed here because the form owns it after picIcon_Paint created it.
    ''' </summary>
    Private Sub frmProfile_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            timer.Stop()
        Catch
        End Try
        Try
            cpuProfile.timer.Stop()
        Catch
        End Try
        Try
            cpuProfile.instanceTimer.Stop()
        Catch
        End Try
        Try
            If Not _appIcon Is Nothing Then
                _appIcon.Dispose()
            End If
        Catch
        End Try
    End Sub

End Class
