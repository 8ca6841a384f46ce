Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.ComponentModel

Friend Class BalloonToolTipNotifyIcon
    <Description("Displays a notification balloon associated with the specified NotifyIcon control.")> _
    Public Shared Sub DisplayBalloon(ByRef NotifyIcon As NotifyIcon, ByVal BalloonTitle As String, ByVal BalloonText As String, ByVal MessageType As BalloonMessageTypes)
        ' Acquire the HWND of the NotifyIcon control.
        Dim ThisType As Type, NotifyIconHWND As IntPtr, NotifyIconID As Integer, NotifyIconData As New NOTIFYICONDATA
        ' Where the private fields or shell32 are missing, no balloon is shown.
        Try
            ThisType = GetType(NotifyIcon)
            ' This reads the private fields "window" and "id" of NotifyIcon. If either name is absent,
            ' GetField returns Nothing and the call throws.
            NotifyIconHWND = CType(ThisType.GetField("window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(NotifyIcon), NativeWindow).Handle
            NotifyIconID = CInt(ThisType.GetField("id", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(NotifyIcon))
            ' Create and Initialise a notify icon data structure.
            With NotifyIconData
                ' Populate the structure with the required information.
                .szTip = ""
                .dwState = 0
                .dwStateMask = 0
                .hIcon = IntPtr.Zero
                .uCallbackMessage = New IntPtr(512)
                ' The shell finds the icon by the pair hwnd and uID, so both must match the values
                ' NotifyIcon registered.
                .uID = NotifyIconID
                .hwnd = NotifyIconHWND
                .szInfo = BalloonText
                .szInfoTitle = BalloonTitle
                ' Set the flags to NIF_INFO (0x00000010) since we want to change just the 
                ' balloon tooltip. This setting is important as it ensures that only the Balloon
                ' is updated and not the tooltip.
                .uFlags = NIF_INFO
                ' cbSize tells the shell which structure layout it is given. It comes from the
                ' marshaled size, not the managed one.
                .cbSize = Marshal.SizeOf(NotifyIconData)
                ' Set the tooltip icon to the appropriate value.
                .dwInfoFlags = MessageType
                .uTimeout = 5
            End With
            ' Call Shell_NotifyIcon to update the tooltip balloon.
            Shell_NotifyIconA(NIM_MODIFY, NotifyIconData)
        Catch
        End Try
    End Sub
    <Description("Hides any notification balloon associated with the specified NotifyIcon control.")> _
    Public Shared Sub HideBalloon(ByRef NotifyIcon As NotifyIcon)
        ' Acquire the HWND of the NotifyIcon control.
        Dim ThisType As Type, NotifyIconHWND As IntPtr, NotifyIconID As Integer, NotifyIconData As New NOTIFYICONDATA
        ThisType = GetType(NotifyIcon)
        NotifyIconHWND = CType(ThisType.GetField("window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(NotifyIcon), NativeWindow).Handle
        NotifyIconID = CInt(ThisType.GetField("id", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(NotifyIcon))
        With NotifyIconData
            ' Initialise the structure and set it to 0.
            .szTip = ""
            .dwState = 0
            .dwStateMask = 0
            .hIcon = IntPtr.Zero
            .uCallbackMessage = New IntPtr(512)
            .uID = NotifyIconID
            .hwnd = NotifyIconHWND
            '  Set the flags to NIF_INFO (0x00000010) since we want to change 
            '  just the balloon tooltip. This setting is important as it ensures that
            '  only the Balloon is updated and not the tooltip.
            .szInfo = ""
            .szInfoTitle = ""
            .uFlags = NIF_INFO
            .cbSize = Marshal.SizeOf(NotifyIconData)
            .dwInfoFlags = BalloonMessageTypes.None
            .uTimeout = 5
        End With
        ' Call Shell_NotifyIcon to hide the balloon tooltip. This is done
        ' by passing empty strings for the Balloon tip's "title" and "text".
        Shell_NotifyIconA(NIM_MODIFY, NotifyIconData)
    End Sub
    <Description("Returns a class that will raise events related to the specified NotifyIcon balloon events.")> _
    Public Shared Function HookBalloonEvents(ByVal NotifyIcon As NotifyIcon) As NotifyIconBubble
        ' Define a new bubble class and then acquire the HWND of the NotifyIcon control.
        Dim ThisBubble As New NotifyIconBubble, ThisType As Type, NotifyIconHWND As IntPtr
        ThisType = GetType(NotifyIcon)
        NotifyIconHWND = CType(ThisType.GetField("window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(NotifyIcon), NativeWindow).Handle
        ' The bubble subclasses the same window NotifyIcon uses, so it sees every message that
        ' window receives.
        ThisBubble.AssignHandle(NotifyIconHWND)
        Return ThisBubble
    End Function
    <Description("Defines a class that will raise events related to the specified NotifyIcon balloon events.")> _
    Public Class NotifyIconBubble
        Inherits NativeWindow
        Friend Sub New()
            MyBase.New()
        End Sub
        Public Event BalloonClicked()
        Public Event BalloonHidden()
        Public Event BalloonTimedOut()
        Public Event BalloonShown()
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            With m
                ' The shell reports balloon events in LParam of the icon's callback message. Other
                ' messages and values that match no case fall through untouched.
                Select Case If(.Msg = WM_TRAYMOUSEMESSAGE, .LParam.ToInt64(), 0)
                    ' Depending on the given message raise the appropriate event.
                    Case NIN_BALLOONHIDE
                        RaiseEvent BalloonHidden()
                    Case NIN_BALLOONSHOW
                        RaiseEvent BalloonShown()
                    Case NIN_BALLOONTIMEOUT
                        RaiseEvent BalloonTimedOut()
                    Case NIN_BALLOONUSERCLICK
                        RaiseEvent BalloonClicked()
                End Select
            End With
            ' Every message is passed on, so NotifyIcon's own mouse and click handling still runs.
            MyBase.WndProc(m)
        End Sub
    End Class
#Region "Enumerations"
    Public Enum BalloonMessageTypes
        None = NIIF_NONE
        Info = NIIF_INFO
        [Error] = NIIF_ERROR
    End Enum
#End Region
    Private Const WM_USER As Long = &H400
    Private Const WM_TRAYMOUSEMESSAGE As Long = WM_USER + &H400 ' the callback message NotifyIcon registers.
    Private Const NIF_MESSAGE As Integer = &H1  ' message is valid.
    Private Const NIF_ICON As Integer = &H2  ' hIcon is valid.
    Private Const NIF_STATE As Integer = &H8 ' state is valid.
    Private Const NIF_INFO As Integer = &H10 ' szInfo, szInfoTitle, dwInfoFlags, and uTimeout are valid.
    Private Const NIF_TIP As Integer = &H4   ' szTip is valid.
    Private Const NIM_ADD As Integer = &H0  ' add an icon to the status area.
    Private Const NIM_MODIFY As Integer = &H1  ' modify icon in the status area.
    Private Const NIM_DELETE As Integer = &H2  ' delete icon from the status area.
    Private Const NIM_SETVERSION As Integer = &H4 ' Use Version 5 behavior.
    Private Const NOTIFYICON_VERSION As Integer = 5 ' Specify the current Shell version (5.0).
    Private Const NIIF_ERROR As Integer = &H3  ' The Error icon.
    Private Const NIIF_INFO As Integer = &H1  ' The Information icon.
    Private Const NIIF_NONE As Integer = &H0  ' No icon is displayed.
    Private Const NIM_SETFOCUS As Integer = &H3  ' NotifyIcon version 5.0 and later.
    ''' <summary>
    ''' For example, NIN_BALLOONSHOW is 0x400 + 0x2 = 0x402.
    ''' </summary>
    Private Const NIN_BALLOONSHOW As Long = WM_USER + &H2 ' NotifyIcon version 5.0 and later.
    Private Const NIN_BALLOONHIDE As Long = WM_USER + &H3 ' NotifyIcon version 5.0 and later.
    Private Const NIN_BALLOONTIMEOUT As Long = WM_USER + &H4 ' NotifyIcon version 5.0 and later.
    Private Const NIN_BALLOONUSERCLICK As Long = WM_USER + &H5 ' NotifyIcon version 5.0 and later.

    Private Structure NOTIFYICONDATA
        Public cbSize As Integer
        Public hwnd As IntPtr
        Public uID As Integer
        Public uFlags As Integer
        Public uCallbackMessage As IntPtr
        Public hIcon As IntPtr
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=128)> _
        Public szTip As String
        Public dwState As Integer
        Public dwStateMask As Integer
        ''' <summary>
        ''' ByValTStr cuts longer strings to fit. The text keeps at most 255 characters plus the
        ''' terminator, and the title at most 63.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=256)> _
        Public szInfo As String
        Public uTimeout As Integer
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=64)> _
        Public szInfoTitle As String
        Public dwInfoFlags As Integer
    End Structure

    ''' <summary>
    ''' The structure declares no CharSet, so its strings marshal as ANSI. This matches the A entry
    ''' point named here.
    ''' </summary>
    <DllImport("shell32", EntryPoint:="Shell_NotifyIconA", CharSet:=CharSet.Auto, SetLastError:=True)> _
        Private Shared Function Shell_NotifyIconA(ByVal dwMessage As Integer, ByRef pnid As NOTIFYICONDATA) As Integer
    End Function

End Class
