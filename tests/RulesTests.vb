''' <summary>
''' The rules and error paths that the jobs rest on.
''' </summary>
Public Class RulesTests
    Inherits ProgramTest

    <Fact>
    Public Sub ChangeColorRunsFromBlueToRedAndFallsBackToPlainRed()
        StartMainForm()
        ' Run finds only private instance methods by reflection and calls them on the window
        ' thread, so ChangeColor is reached with the percentage boxed as its one argument.
        Dim colorOf As Func(Of Integer, Color) = Function(percentage) CType(Run(mainForm, "ChangeColor", percentage), Color)

        Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb, colorOf(0).ToArgb)
        ' Red and blue move in step with the percentage: at 40, red is 255 × 0.4 = 102 and blue is
        ' 255 × 0.6 = 153.
        Assert.Equal(Color.FromArgb(102, 0, 153).ToArgb, colorOf(40).ToArgb)
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb, colorOf(100).ToArgb)
        ' This is compared without ToArgb, so an out-of-range percentage must give the named
        ' Color.Red, which Color equality tells apart from the FromArgb(255, 0, 0) returned at
        ' 100.
        Assert.Equal(Color.Red, colorOf(101))
        Assert.Equal(Color.Red, colorOf(-1))
    End Sub

    <Fact>
    Public Sub EachSizeUnitHasItsCaptionFormat()
        StartMainForm()
        ' An unknown unit such as Parsecs leaves nothing after the label, and only the megabyte
        ' and gigabyte captions carry two decimals.
        Dim formats As New Dictionary(Of String, String) From {{"Bytes", "^Total RAM: [\d,]+ bytes$"}, {"Kilobytes", "^Total RAM: [\d,]+ KB$"}, {"Megabytes", "^Total RAM: [\d,]+\.\d\d MB$"}, {"Gigabytes", "^Total RAM: [\d,]+\.\d\d GB$"}, {"Parsecs", "^Total RAM: $"}}

        For Each format As KeyValuePair(Of String, String) In formats
            ' showSize is shared state that UpdateNodes reads, so it is set before the window
            ' thread rebuilds the captions.
            showSize = format.Key
            OnUI(Sub() mainForm.UpdateNodes(False))
            Assert.Matches(format.Value, nodeTotalMemory.Text)
        Next
    End Sub

    <Fact>
    Public Sub DeviceCountsCompareOnlyTheCategoriesShown()
        StartMainForm()
        showBalloons = False
        ' CheckDeviceCount runs on the window thread, and its result leaves through the closure's
        ' local.
        Dim changed As Func(Of Boolean) = Function()
                                              Dim result As Boolean
                                              OnUI(Sub() result = CheckDeviceCount())
                                              Return result
                                          End Function

        Assert.False(changed())
        ' This machine has no CD-ROM drive: no array matches, an array of one does not.
        nodeCDRomDriveSpace = Nothing
        Assert.False(changed())
        ' This is an array of length one, which no longer matches the zero drives found.
        nodeCDRomDriveSpace = New TreeNode(0) {}
        Assert.True(changed())
        ' Once the category is hidden, its mismatch no longer counts as a change.
        showCDRomDrives = False
        Assert.False(changed())
    End Sub

    <Fact>
    Public Sub BalloonTextBreaksAtTheFirstSpaceAfterEachFiftyCharacters()
        StartMainForm()
        Dim word As String = "abcdefghi"
        Dim tipOf As Func(Of String, String) = Function(text)
                                                   ' The caption actually shown is read back from
                                                   ' _balloon, so the check sees any line breaks added.
                                                   OnUI(Sub() ShowBalloonTip(mainForm.tvwMain, "Title", text, BalloonToolTip.ttIconType.TTIconInfo))
                                                   Return _balloon.TipText
                                               End Function

        ' Each word takes 9 characters plus a space, so word k starts at 10k. The first spaces at
        ' or past characters 50 and 100 are at 59 and 109, which gives lines of 6, 5 and 1 words.
        Assert.Equal(String.Join(" ", Enumerable.Repeat(word, 6)) & vbCrLf & String.Join(" ", Enumerable.Repeat(word, 5)) & vbCrLf & word, tipOf(String.Join(" ", Enumerable.Repeat(word, 12))))
        ' Four words make 39 characters, which stays under fifty, so the text is unchanged.
        Assert.Equal(String.Join(" ", Enumerable.Repeat(word, 4)), tipOf(String.Join(" ", Enumerable.Repeat(word, 4))))
    End Sub

    <Fact>
    Public Sub ThePidIsReadFromACaptionEndingInASpaceAndACaptionWithoutOneFails()
        Using child As Process = Process.Start("sleep", "30")
            Try
                StartMainForm()
                ' The PID is read from the menu caption, and the profile window that opens must
                ' watch that very process.
                Run(mainForm, "mnuProfileItem_Click", New MenuItem("sleep - PID: " & child.Id & " "), EventArgs.Empty)
                Assert.Equal(child.Id, OpenForm(Of frmProfile)().cpuProfile.Process.Id)

                Dim captions As New List(Of String)
                Dim closeBox As Action(Of Form) = Sub(box)
                                                      captions.Add(box.Text)
                                                      box.Close()
                                                  End Sub
                ' Answer closes each window that pops up and records its caption, so the error box
                ' cannot block the window thread.
                Answer(Sub() Run(mainForm, "mnuProfileItem_Click", New MenuItem("sleep - PID: " & child.Id), EventArgs.Empty), closeBox)
                Assert.Equal({"Error"}, captions)
            Finally
                ' Killing the child in Finally means a failing assertion does not leave sleep
                ' running for its full 30 seconds.
                child.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AverageCpuSkipsZeroSamples()
        Dim profile As CPUProfile = Nothing
        OnUI(Sub() profile = New CPUProfile)
        Dim data As Reflection.FieldInfo = GetType(CPUProfile).GetField("_data", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Try
            data.SetValue(profile, New Double() {0, 10, 20, 0})
            ' Zero samples are left out, so the average is (10 + 20) / 2 = 15.
            Assert.Equal(15.0, profile.AverageCPU)
            data.SetValue(profile, New Double() {0, 0})
            ' With no non-zero sample at all, the average comes out as 0.
            Assert.Equal(0.0, profile.AverageCPU)
        Finally
            OnUI(Sub() profile.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub AProcessWithNoCounterInstanceIsStillProfiledAndItsGraphReadsZero()
        ' An ended process has no name left to look up, so no counter instance is found for it.
        Dim ended As Process = Process.Start("true")
        ' The process must already have ended before the profile is given it.
        ended.WaitForExit()
        Dim profile As CPUProfile = Nothing
        OnUI(Sub() profile = New CPUProfile)
        Try
            OnUI(Sub() profile.Process = ended)
            For tick As Integer = 1 To 2
                ' The timers are driven by hand, twice, with no sender.
                Run(profile, "timer_Tick", Nothing, EventArgs.Empty)
            Next

            Assert.Same(ended, profile.Process)
            Dim data() As Double = CType(GetType(CPUProfile).GetField("_data", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(profile), Double())
            Assert.Equal({0.0, 0.0}, data.Take(2))
        Finally
            OnUI(Sub() profile.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub AdapterCounterInstanceNamesReplaceSlashesAndParentheses()
        Dim adapter As New Adapter("Net(1) A/B\C")

        ' Each parenthesis becomes a square bracket, and both slash kinds become underscores.
        Assert.Equal("Net[1] A_B_C", adapter.PerformanceCounterSent.InstanceName)
        Assert.Equal("Net[1] A_B_C", adapter.PerformanceCounterReceived.InstanceName)
        adapter.Dispose()
    End Sub

    <Fact>
    Public Sub LongAdapterCaptionsAreCutAtTheFirstSpaceAfterTwentyCharacters()
        StartMainForm()
        adapters = {New Adapter("Gigabit Ethernet Adapter Controller"), New Adapter("ABCDEFGHIJKLMNOPQRSTUVWXYZ")}
        ' Each node array has one slot per adapter, matching the replaced adapters array.
        nodeNetworkTotal = {New TreeNode, New TreeNode}
        nodeNetworkSent = {New TreeNode, New TreeNode}
        nodeNetworkReceived = {New TreeNode, New TreeNode}

        OnUI(Sub() mainForm.UpdateNodes(False))

        ' Twenty characters end inside "Adapter", so the cut falls at the space after it, which is
        ' character 24, and "..." is added before " : ".
        Assert.StartsWith("Gigabit Ethernet Adapter... : ", nodeNetworkTotal(0).Text)
        ' This name has no space past twenty characters, so it is kept whole and followed directly
        ' by ": ".
        Assert.StartsWith("ABCDEFGHIJKLMNOPQRSTUVWXYZ: ", nodeNetworkTotal(1).Text)
    End Sub

End Class
