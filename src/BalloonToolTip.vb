''' <summary>
''' A balloon tip shown on demand over a window, built on the Windows Forms ToolTip. ShowBalloonTip
''' fills Title, TipText and Icon, creates the tip for a window handle and shows it at a point of
''' that window. Destroy hides and releases it.
''' </summary>
Friend Class BalloonToolTip

    Friend Enum ttStyleEnum
        TTBalloon
    End Enum

    Friend Enum ttIconType
        TTIconInfo = ToolTipIcon.Info
    End Enum

    Public PopupOnDemand As Boolean
    Public Style As ttStyleEnum
    Public TipFont As Font
    Public Title As String
    Public TipText As String
    Public Icon As ttIconType

    Private _toolTip As ToolTip

    Public Sub CreateToolTip(ByVal hWnd As Integer)
        _toolTip = New ToolTip
        _toolTip.IsBalloon = (Style = ttStyleEnum.TTBalloon)
        _toolTip.ToolTipTitle = Title
        _toolTip.ToolTipIcon = CType(Icon, ToolTipIcon)
        ' An on-demand tip shows when Show is called, even while its window is inactive.
        _toolTip.ShowAlways = PopupOnDemand
    End Sub

    Public Sub Show(ByVal x As Integer, ByVal y As Integer, ByVal hWnd As Integer)
        _toolTip.Show(TipText, Control.FromHandle(New IntPtr(hWnd)), x, y)
    End Sub

    Public Sub Destroy()
        If _toolTip Is Nothing Then Exit Sub
        _toolTip.Dispose()
        _toolTip = Nothing
    End Sub

End Class
