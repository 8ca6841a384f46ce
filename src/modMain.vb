''' <summary>
''' Starts the program: the Configuration Wizard on the first run, then the main window.
''' </summary>
Module modMain

    Public Sub Main()
        ' The wizard's Closing handler stores FirstRun as "False", so it opens only once.
        If ReadUserRegValue(AppRegKey, "FirstRun") <> "False" Then
            Dim frmConfigWizardDialog As New frmConfigWizard
            frmConfigWizardDialog.ShowDialog()
            frmConfigWizardDialog.Dispose()
        End If

        mainForm = New frmMain
        Application.Run(mainForm)
    End Sub

End Module
