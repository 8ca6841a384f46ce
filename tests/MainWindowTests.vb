Imports System.Net.NetworkInformation

''' <summary>
''' The main window's jobs, each through the window as Sub Main opens it.
''' </summary>
Public Class MainWindowTests
    Inherits ProgramTest

    ''' <summary>
    ''' Subkey holding the option values.
    ''' </summary>
    Private Const Settings As String = AppRegKey & "\Settings"

    <Fact>
    Public Sub StartWithNoSettingsStoresTheDefaultsAndShowsEverySection()
        StartMainForm()

        For Each name As String In {"ShowBalloons", "DisplayOSInfo", "DisplayOwnerInfo", "DisplayUptime", "DisplayMemoryInfo", "DisplayPagingFileInfo", "DisplayHardDrivesInfo", "DisplayCDRomDrivesInfo", "DisplayRemovableDrivesInfo", "ExcludeDrivesAandB", "DisplayNetworkInfo", "DisplayCPUInfo"}
            Assert.Equal("True", Stored(Settings, name))
        Next
        Assert.Equal("Kilobytes", showSize)
        For Each tag As String In {"OSName", "OSVersion", "OSServicePack", "Owner", "Organization", "Uptime", "Memory", "PagingFile", "CPU"}
            Assert.NotNull(TopNode(tag))
        Next
    End Sub

    <Fact>
    Public Sub OperatingSystemAndOwnerComeFromTheSystemKey()
        ' An empty RegisteredOrganization must show as "Unavailable". The version joins
        ' CurrentVersion and CurrentBuildNumber with a dot: 5.1 and 2600 give "5.1.2600".
        Dim values As New Dictionary(Of String, String) From {{"ProductName", "Test OS"}, {"CurrentVersion", "5.1"}, {"CurrentBuildNumber", "2600"}, {"CSDVersion", "Service Pack 2"}, {"RegisteredOwner", "Jane Doe"}, {"RegisteredOrganization", ""}}
        Try
            For Each value As KeyValuePair(Of String, String) In values
                WriteSystemRegValue(OSInfoRegKey, value.Key, value.Value)
            Next
            StartMainForm()
            Assert.Equal("OS Name: Test OS", TopNode("OSName").Text)
            Assert.Equal("OS Version: 5.1.2600", TopNode("OSVersion").Text)
            Assert.Equal("OS Service Pack: Service Pack 2", TopNode("OSServicePack").Text)
            Assert.Equal("Owner: Jane Doe", TopNode("Owner").Text)
            Assert.Equal("Organization: Unavailable", TopNode("Organization").Text)

            ' An empty CSDVersion must show "None". GetOwnerAndOS is run again and the nodes are
            ' refreshed, instead of restarting the window.
            WriteSystemRegValue(OSInfoRegKey, "CSDVersion", "")
            Run(mainForm, "GetOwnerAndOS")
            OnUI(Sub() mainForm.UpdateNodes(False))
            Assert.Equal("OS Service Pack: None", TopNode("OSServicePack").Text)
        Finally
            ' Every value written above is removed again, because the key is machine-wide.
            For Each name As String In values.Keys
                DeleteSystemRegValue(OSInfoRegKey, name)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub UptimeShowsDaysAndTime()
        StartMainForm()
        ' The pattern accepts "day" or "days", followed by a two-digit hh:mm:ss.
        Assert.Matches("^System uptime: \d+ days?, \d\d:\d\d:\d\d$", TopNode("Uptime").Text)
    End Sub

    <Fact>
    Public Sub MemoryAndPagingFileShowLoadTotalAndAvailable()
        ' Stored before the window starts, so it reads Megabytes when it loads.
        Store(Settings, "DisplaySize", "Megabytes")
        StartMainForm()

        Dim memory As TreeNode = TopNode("Memory")
        ' The memory load is a whole percent, while the sizes carry thousands separators and two
        ' decimals.
        Assert.Matches("^Memory load: \d+%$", memory.Text)
        Assert.Matches("^Total RAM: [\d,]+\.\d\d MB$", memory.Nodes(0).Text)
        Assert.Matches("^Available RAM: [\d,]+\.\d\d MB$", memory.Nodes(1).Text)

        Dim paging As TreeNode = TopNode("PagingFile")
        ' Unlike the memory load, the paging file load shows two decimals.
        Assert.Matches("^Paging file load: [\d,]+\.\d\d%$", paging.Text)
        Assert.Matches("^Total Paging File: [\d,]+\.\d\d MB$", paging.Nodes(0).Text)
        Assert.Matches("^Available Paging File: [\d,]+\.\d\d MB$", paging.Nodes(1).Text)
    End Sub

    <Fact>
    Public Sub EachReadyFixedDriveGetsANodeWithTotalAndFreeSpace()
        StartMainForm()

        ' The expected drives are taken from DriveInfo with the same test that GetDriveType in
        ' modAPI maps: fixed and ready.
        Dim drives As IEnumerable(Of IO.DriveInfo) = IO.DriveInfo.GetDrives().Where(Function(d) d.DriveType = IO.DriveType.Fixed AndAlso d.IsReady)
        Assert.NotEmpty(drives)
        For Each drive As IO.DriveInfo In drives
            ' Each node is looked up by the drive's name, such as "/".
            Dim node As TreeNode = TopNode(drive.Name)
            Assert.Matches("^Hard Drive " & drive.Name & " load: [\d,]+\.\d\d%$", node.Text)
            Assert.StartsWith(drive.Name & " Total Space: ", node.Nodes(0).Text)
            Assert.StartsWith(drive.Name & " Free Space: ", node.Nodes(1).Text)
        Next
    End Sub

    ''' <summary>
    ''' .ci/run adds the interfaces pcsummarizer0 and pcsummarizer1 where the machine allows it.
    ''' </summary>
    <Fact>
    Public Sub OnlyAdaptersWithLongDescriptionsGetANode()
        ' Every non-loopback interface is checked. A description over ten characters gets a node
        ' keyed by the description plus " NetworkTotal", with its first address and both transfer
        ' rates as children. A four-character description such as "eth0" must get none.
        StartMainForm()

        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
            Dim node As TreeNode = TopNode(nic.Description & " NetworkTotal")
            If nic.Description.Length > 10 Then
                Assert.StartsWith(nic.Description & ": ", node.Text)
                Assert.StartsWith("IP Address 1: ", node.Nodes(0).Text)
                Assert.Contains(node.Nodes.Cast(Of TreeNode), Function(n) n.Text.StartsWith("Outgoing transfer rate: "))
                Assert.Contains(node.Nodes.Cast(Of TreeNode), Function(n) n.Text.StartsWith("Incoming transfer rate: "))
            Else
                Assert.Null(node)
            End If
        Next
    End Sub

    <Fact>
    Public Sub CpuUsageShowsEachProcessorAndPicksTheTrayIcon()
        StartMainForm()

        Dim cpu As TreeNode = TopNode("CPU")
        ' The average is read back from the node text after "CPU Usage: ", with the "%" trimmed.
        Dim average As Double = Double.Parse(cpu.Text.Substring("CPU Usage: ".Length).TrimEnd("%"c))
        ' The per-processor children are checked only when there is more than one processor.
        If Environment.ProcessorCount > 1 Then Assert.Equal(Environment.ProcessorCount, cpu.Nodes.Count)
        ' The tray icon index scales the average to 0..5, and Convert.ToInt32 rounds half to even:
        ' 37% gives 1.85 and icon 2, while 50% gives 2.5 and also icon 2.
        Assert.Same(trayIcons(Convert.ToInt32(5 * average / 100)), mainForm.notifyIcon.Icon)
    End Sub

    <Fact>
    Public Sub ADeviceChangeRebuildsTheTreeOnTheNextTick()
        StartMainForm()
        ' Cleared so the length checked after the tick can only come from a rebuild.
        nodeHardDriveSpace = Nothing

        ' The device check only sets reset. The ordinary tick that follows must rebuild the tree
        ' and clear it.
        Run(mainForm, "timerCheckDevices_Tick", Nothing, EventArgs.Empty)
        Assert.True(reset)

        Run(mainForm, "timer_Tick", Nothing, EventArgs.Empty)
        Assert.False(reset)
        ' After the rebuild, the array has one entry per fixed, ready drive.
        Assert.Equal(IO.DriveInfo.GetDrives().Count(Function(d) d.DriveType = IO.DriveType.Fixed AndAlso d.IsReady), nodeHardDriveSpace.Length)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopFlipsAndIsStored()
        StartMainForm()
        ' The flip is compared with the state at start rather than with a constant, since either
        ' state can hold on entry.
        Dim before As Boolean = mainForm.TopMost

        OnUI(Sub() mainForm.mnuAlwaysOnTop.PerformClick())

        Assert.Equal(Not before, mainForm.TopMost)
        Assert.Equal((Not before).ToString, Stored(Settings, "TopMost"))
    End Sub

    <Fact>
    Public Sub ProfileAProcessOpensTheProfileOnTheChosenProcess()
        ' A child sleep gives a known PID to pick from the menu. It is killed in Finally and
        ' disposed by Using.
        Using child As Process = Process.Start("sleep", "30")
            Try
                StartMainForm()
                ' The Popup handler fills the process submenus. Items read "name - PID: id ...",
                ' so the trailing space keeps PID 12 from matching 123.
                Run(mainForm, "contextMenu_Popup", Nothing, EventArgs.Empty)
                Dim item As MenuItem = mainForm.mnuProfile.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text.StartsWith("sleep - PID: " & child.Id & " "))

                OnUI(Sub() item.PerformClick())

                Dim profile As frmProfile = OpenForm(Of frmProfile)()
                Assert.Equal(child.Id, profile.cpuProfile.Process.Id)
                ' The PID is shown with thousands separators: 12345 becomes "12,345".
                Assert.Equal(child.Id.ToString("#,##0"), profile.lblProcessID.Text)
                Assert.Equal("Running...", profile.lblProcessStatus.Text)
                Assert.EndsWith(" KB", profile.lblMemoryUsage.Text)
                ' sleep runs on a single thread.
                Assert.Equal("1", profile.lblThreadCount.Text)
                Assert.Matches("^\d+$", profile.lblHandleCount.Text)
            Finally
                child.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheProfileShowsAWorkingSetOverTwoGigabytes()
        ' Every page of these blocks is written, so this process's working set passes 2 GB.
        Dim blocks()() As Byte = {New Byte(1099999999) {}, New Byte(1099999999) {}}
        For Each block As Byte() In blocks
            For i As Integer = 0 To block.Length - 1 Step 4096
                block(i) = 1
            Next
        Next
        StartMainForm()
        Run(mainForm, "contextMenu_Popup", Nothing, EventArgs.Empty)
        ' The test host is found by its own PID with Contains, since its process name is not
        ' fixed.
        Dim item As MenuItem = mainForm.mnuProfile.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text.Contains(" - PID: " & Process.GetCurrentProcess().Id & " "))

        OnUI(Sub() item.PerformClick())

        Dim profile As frmProfile = OpenForm(Of frmProfile)()
        ' The label is in kilobytes. The two blocks hold 2,200,000,000 bytes, about 2,148,438 KB,
        ' which is above the 2,097,152 KB of 2 GiB.
        Assert.InRange(Double.Parse(profile.lblMemoryUsage.Text.Replace(" KB", "")), 2097152.0, Double.MaxValue)
        ' Keeps both blocks reachable until after the read, so the collector cannot reclaim them
        ' earlier.
        GC.KeepAlive(blocks)
    End Sub

    <Fact>
    Public Sub TheProfileOfANewProcessShowsItsExitAndTheProgramGoesOn()
        ' The script exits after the profile's two-second tick and before the graph's instance
        ' check at two and a half seconds, which drops the graph's counter, so the graph's next
        ' read fails.
        Dim script As String = IO.Path.GetTempFileName()
        ' The script must be made executable before it can be started directly.
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "sleep 2.2" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        Try
            StartMainForm()
            Run(mainForm, "contextMenu_Popup", Nothing, EventArgs.Empty)
            ' The last item of the Profile submenu asks for a file to start.
            Dim item As MenuItem = mainForm.mnuProfile.MenuItems.Cast(Of MenuItem).Last()

            ' The file dialog is answered as a user would: the file's name typed in, then Open.
            Answer(Sub() item.PerformClick(), Sub(dialog)
                                                  ' The name field is the only empty ComboBox, and the
                                                  ' dialog is confirmed with the button captioned
                                                  ' Open.
                                                  dialog.Controls.OfType(Of ComboBox).Single(Function(c) c.Text = "").Text = script
                                                  dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = "Open").PerformClick()
                                              End Sub)
            Dim profile As frmProfile = OpenForm(Of frmProfile)()
            Assert.Equal("Running...", profile.lblProcessStatus.Text)

            ' The window thread's message loop runs on past the process's exit.
            OnUI(Sub()
                     ' Four seconds outlasts the script's 2.2-second run, with room for the ticks
                     ' that follow it.
                     Dim until As Date = Now.AddSeconds(4)
                     Do While Now < until
                         Application.DoEvents()
                         Threading.Thread.Sleep(10)
                     Loop
                 End Sub)

            ' The window must survive the failed read and go on.
            Assert.False(mainForm.IsDisposed)
            Assert.Equal("Process exited!", profile.lblProcessStatus.Text)
        Finally
            IO.File.Delete(script)
        End Try
    End Sub

    <Fact>
    Public Sub CloseAProcessFindsTheProcessOfTheCaption()
        Using child As Process = Process.Start("sleep", "30")
            StartMainForm()
            Run(mainForm, "contextMenu_Popup", Nothing, EventArgs.Empty)
            Dim item As MenuItem = mainForm.mnuKill.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text.StartsWith("sleep - PID: " & child.Id & " "))
            Dim captions As New List(Of String)

            ' The first box asks to close it, the second says it has closed.
            Answer(Sub() item.PerformClick(), Sub(box)
                                                  ' Each box's caption is kept, and each box is
                                                  ' answered Yes.
                                                  captions.Add(box.Text)
                                                  box.DialogResult = DialogResult.Yes
                                              End Sub)

            Assert.Equal({"Process", "Process"}, captions)
            ' The second box alone does not prove the close; the child must really end within five
            ' seconds.
            Assert.True(child.WaitForExit(5000))
        End Using
    End Sub

    <Fact>
    Public Sub WindowsMenuAsksExitWinForWhatEachItemStandsFor()
        StartMainForm()
        ' The expected text is the flags' ToString and number as ExitWin prints them. Shutdown
        ' with Force is 1 Or 4 = 5, "EWX_SHUTDOWN, EWX_FORCE (5)". EWX_LOGOFF is 0, so LogOff with
        ' Force prints only "EWX_FORCE (4)".
        Dim items As New Dictionary(Of MenuItem, String) From {
            {mainForm.mnuShutdownNormal, "EWX_SHUTDOWN (1)"}, {mainForm.mnuShutdownForce, "EWX_SHUTDOWN, EWX_FORCE (5)"},
            {mainForm.mnuRestartNormal, "EWX_REBOOT (2)"}, {mainForm.mnuRestartForce, "EWX_REBOOT, EWX_FORCE (6)"},
            {mainForm.mnuLogOffNormal, "EWX_LOGOFF (0)"}, {mainForm.mnuLogOffForce, "EWX_FORCE (4)"}}
        Dim output As New IO.StringWriter
        Dim console As IO.TextWriter = System.Console.Out
        ' Console output is captured to read ExitWin's lines, and the original writer is restored
        ' in Finally.
        System.Console.SetOut(output)
        Try
            For Each item As MenuItem In items.Keys
                Answer(Sub() item.PerformClick(), Sub(box) box.DialogResult = DialogResult.Yes)
            Next
            ' Answered No, nothing is asked of ExitWin.
            Answer(Sub() mainForm.mnuShutdownNormal.PerformClick(), Sub(box) box.DialogResult = DialogResult.No)
        Finally
            System.Console.SetOut(console)
        End Try

        ' Exactly six lines, in the order the items were clicked. The No answer adds none.
        Assert.Equal(items.Values.Select(Function(flags) "ExitWin: " & flags), output.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    <Fact>
    Public Sub AboutOpensAndCloses()
        StartMainForm()
        Dim shown As Form = Nothing

        Answer(Sub() mainForm.mnuAbout.PerformClick(), Sub(about)
                                                           shown = about
                                                           ' btnOK's DialogResult is OK, so clicking it closes
                                                           ' the modal box.
                                                           CType(about, frmAbout).btnOK.PerformClick()
                                                       End Sub)

        Assert.IsType(Of frmAbout)(shown)
        ' The box must be disposed once it has closed.
        Assert.True(shown.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitSavesThePositionAndClosesTheWindow()
        StartMainForm()
        ' Exit must store this position as Left and Top under Settings\frmMain.
        OnUI(Sub() mainForm.Location = New Point(123, 45))

        OnUI(Sub() mainForm.mnuExit.PerformClick())

        Assert.True(mainForm.IsDisposed)
        Assert.Equal("123", Stored(Settings & "\frmMain", "Left"))
        Assert.Equal("45", Stored(Settings & "\frmMain", "Top"))
    End Sub

    <Fact>
    Public Sub TheRegisteredMessageStartsTheStoredFileAndProfilesIt()
        Dim script As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "sleep 30" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        Dim profiled As Process = Nothing
        Try
            StartMainForm()
            Store(AppRegKey, "File", script)
            ' The message id is the one stored under msgID, so WndProc receives the program's
            ' registered message with zero parameters.
            Dim message As Message = Message.Create(mainForm.Handle, Convert.ToInt32(Stored(AppRegKey, "msgID")), IntPtr.Zero, IntPtr.Zero)

            Run(mainForm, "WndProc", message)

            Dim profile As frmProfile = OpenForm(Of frmProfile)()
            profiled = profile.cpuProfile.Process
            ' The profiled process must be the one started from the stored File path.
            Assert.Equal(script, profiled.StartInfo.FileName)
            Assert.Equal(profiled.Id.ToString("#,##0"), profile.lblProcessID.Text)
            Assert.Equal("Running...", profile.lblProcessStatus.Text)
        Finally
            ' Killed only if a process was actually started.
            If Not profiled Is Nothing Then profiled.Kill()
            IO.File.Delete(script)
        End Try
    End Sub

    <Fact>
    Public Sub PositionAndExpandedNodesComeBackAndTheHeightFitsTheRows()
        StartMainForm()
        OnUI(Sub()
                 mainForm.Location = New Point(200, 100)
                 TopNode("Memory").Expand()
             End Sub)
        ' SaveSettings is run directly, then the windows are closed and reopened, so the values
        ' are read back from the registry.
        Run(mainForm, "SaveSettings", mainForm)
        CloseWindows()
        StartMainForm()

        Assert.Equal(New Point(200, 100), mainForm.Location)
        Assert.True(TopNode("Memory").IsExpanded)
        ' The height must be ItemHeight times the rows: the top nodes, the expanded Memory
        ' children, and two more. For example, 12 top nodes and 2 children at 16 pixels give (12 +
        ' 2 + 2) × 16 = 256.
        Dim rows As Integer = mainForm.tvwMain.Nodes.Count + TopNode("Memory").Nodes.Count + 2
        Assert.Equal(rows * mainForm.tvwMain.ItemHeight, mainForm.Height)
    End Sub

End Class
