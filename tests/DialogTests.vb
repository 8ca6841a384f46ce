''' <summary>
''' The Options dialog and the Configuration Wizard, shown so that their Load handlers run.
''' </summary>
Public Class DialogTests
    Inherits ProgramTest

    ''' <summary>
    ''' Subkey that holds the option values both dialogs write.
    ''' </summary>
    Private Const Settings As String = AppRegKey & "\Settings"
    ''' <summary>
    ''' Name of this program's value under the Run key.
    ''' </summary>
    Private Const RunValue As String = "PCSummarizer 2005"

    ''' <summary>
    ''' The form is built and shown inside OnUI, so its controls belong to the window thread. The
    ''' captured local carries the form back to the caller.
    ''' </summary>
    Private Function ShowOptions() As frmOptions
        Dim options As frmOptions = Nothing
        OnUI(Sub()
                 options = New frmOptions
                 options.Show()
             End Sub)
        Return options
    End Function

    <Fact>
    Public Sub EachOptionIsStoredAndAppliedAtOnce()
        StartMainForm()
        Dim options As frmOptions = ShowOptions()
        Try
            OnUI(Sub() options.rbnGigabytes.Checked = True)
            Assert.Equal("Gigabytes", Stored(Settings, "DisplaySize"))
            Assert.Equal("Gigabytes", showSize)

            reset = False
            OnUI(Sub() options.chkDisplayCPUInfo.Checked = False)
            Assert.Equal("False", Stored(Settings, "DisplayCPUInfo"))
            Assert.False(showCPU)
            Assert.True(reset)

            OnUI(Sub() options.tbrOpacity.Value = 40)
            ' Setting Value in code does not raise Scroll, so the handler is run directly. A
            ' stored 40 becomes an Opacity of 0.4.
            Run(options, "tbrOpacity_Scroll", Nothing, EventArgs.Empty)
            Assert.Equal("40", Stored(Settings, "WindowOpacity"))
            Assert.Equal(0.4, mainForm.Opacity, 2)

            OnUI(Sub() options.chkStartWithWindows.Checked = True)
            ' The Run value must be the executable path wrapped in double quotes, Chr(34).
            Assert.Equal(Chr(34) & Application.ExecutablePath & Chr(34), ReadSystemRegValue(RunRegKey, RunValue))
            OnUI(Sub() options.chkStartWithWindows.Checked = False)
            Assert.Equal("", ReadSystemRegValue(RunRegKey, RunValue))

            OnUI(Sub() options.chkTopMost.Checked = True)
            Assert.Equal("True", Stored(Settings, "TopMost"))
            Assert.True(mainForm.TopMost)
        Finally
            ' The Run value is machine-wide, so it is removed whatever the outcome.
            DeleteSystemRegValue(RunRegKey, RunValue)
        End Try
    End Sub

    <Fact>
    Public Sub OptionsCheckStartWithWindowsOnlyForTheQuotedPathOfThisProgram()
        StartMainForm()
        Try
            WriteSystemRegValue(RunRegKey, RunValue, Application.ExecutablePath)
            Assert.False(ShowOptions().chkStartWithWindows.Checked)

            WriteSystemRegValue(RunRegKey, RunValue, Chr(34) & Application.ExecutablePath & Chr(34))
            Assert.True(ShowOptions().chkStartWithWindows.Checked)
        Finally
            DeleteSystemRegValue(RunRegKey, RunValue)
        End Try
    End Sub

    <Fact>
    Public Sub WizardPagesMoveAndPopularSettingsAreStored()
        Dim wizard As frmConfigWizard = Nothing
        OnUI(Sub()
                 wizard = New frmConfigWizard
                 wizard.Show()
             End Sub)
        ' Controls.Find with True searches nested containers, so a control inside a page's group
        ' is found too.
        Dim page As Func(Of String, Control) = Function(name) wizard.Controls.Find(name, True)(0)

        ' Next on each of pages 1 to 13 must bring the following page's group to child index 0,
        ' the front of the z-order.
        For pageNumber As Integer = 1 To 13
            OnUI(Sub() CType(page("btnStep" & pageNumber & "Next"), Button).PerformClick())
            Assert.Equal(0, wizard.Controls.GetChildIndex(page("grpStep" & (pageNumber + 1))))
        Next
        ' Back on page 14 returns to page 13.
        OnUI(Sub() wizard.btnStep14Back.PerformClick())
        Assert.Equal(0, wizard.Controls.GetChildIndex(wizard.grpStep13))

        ' Popular on page 1 must store its preset and close the wizard, which is disposed once
        ' closed.
        OnUI(Sub() wizard.btnStep1Popular.PerformClick())

        Assert.True(wizard.IsDisposed)
        Dim popular As New Dictionary(Of String, String) From {{"DisplaySize", "Megabytes"}, {"ShowBalloons", "True"}, {"DisplayOSInfo", "False"}, {"DisplayOwnerInfo", "False"}, {"DisplayUptime", "True"}, {"DisplayCPUInfo", "True"}, {"ExcludeDrivesAandB", "True"}, {"WindowOpacity", "30"}, {"TopMost", "True"}}
        For Each value As KeyValuePair(Of String, String) In popular
            Assert.Equal(value.Value, Stored(Settings, value.Key))
        Next
        Assert.Equal("False", Stored(AppRegKey, "FirstRun"))
    End Sub

End Class
