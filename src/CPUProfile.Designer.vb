Partial Public Class CPUProfile
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents timer As System.Windows.Forms.Timer
    Friend WithEvents instanceTimer As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.timer = New System.Windows.Forms.Timer(Me.components)
        Me.instanceTimer = New System.Windows.Forms.Timer(Me.components)
        '
        'timer
        '
        Me.timer.Enabled = True
        Me.timer.Interval = 1000
        '
        'instanceTimer
        '
        Me.instanceTimer.Enabled = True
        Me.instanceTimer.Interval = 2500
        '
        'CPUProfile
        '
        Me.Name = "CPUProfile"
        Me.Size = New System.Drawing.Size(296, 152)

    End Sub

End Class
