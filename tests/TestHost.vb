Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Holds the program's windows on one thread with a message loop, as the program runs them, and
''' starts each test with no stored settings.
''' </summary>
Friend Module TestHost

    Private _ui As Control

    <Runtime.InteropServices.DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv() As String) As Integer
    End Function

    Friend Sub OnUI(ByVal action As Action)
        If _ui Is Nothing Then
            ' The forms load their icons from Application.StartupPath, which Mono takes from the
            ' command line; this makes it the program's own folder, not the test host's.
            mono_runtime_set_main_args(1, {New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath})
            Dim ready As New Threading.ManualResetEvent(False)
            Dim loopThread As New Threading.Thread(Sub()
                                                       ' A failure ends the run instead of waiting in an error dialog.
                                                       Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                                                       _ui = New Control
                                                       _ui.Handle.ToString()
                                                       ready.Set()
                                                       Application.Run()
                                                   End Sub)
            loopThread.IsBackground = True
            loopThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        _ui.Invoke(New MethodInvoker(Sub()
                                         Try
                                             action()
                                         Catch ex As Exception
                                             failure = ex
                                         End Try
                                     End Sub))
        If Not failure Is Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs start on the window thread and hands each window that opens meanwhile to answer,
    ''' which closes it, as a user answering a dialog would.
    ''' </summary>
    Friend Sub Answer(ByVal start As Action, ByVal answer As Action(Of Form))
        OnUI(Sub()
                 Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
                 Dim poll As New Timer With {.Interval = 100}
                 AddHandler poll.Tick, Sub()
                                           For Each f As Form In Application.OpenForms
                                               If Not seen.Contains(f) AndAlso f.Visible Then
                                                   seen.Add(f)
                                                   answer(f)
                                                   Exit For
                                               End If
                                           Next
                                       End Sub
                 poll.Start()
                 Try
                     start()
                 Finally
                     poll.Dispose()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Opens the main window as Sub Main does. Its timers are stopped so that each test runs the
    ''' ticks itself.
    ''' </summary>
    Friend Sub StartMainForm()
        OnUI(Sub()
                 mainForm = New frmMain
                 mainForm.Show()
                 mainForm.timer.Stop()
                 mainForm.timerCheckDevices.Stop()
             End Sub)
    End Sub

    Friend Function Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim result As Object = Nothing
        OnUI(Sub() result = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args))
        Return result
    End Function

    Friend Function TopNode(ByVal tag As String) As TreeNode
        For Each node As TreeNode In mainForm.tvwMain.Nodes
            If tag.Equals(node.Tag) Then Return node
        Next
        Return Nothing
    End Function

    Friend Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    Friend Sub CloseWindows()
        OnUI(Sub()
                 ' The tree's nodes live on in modVars, so they leave the old tree before the next
                 ' main window adds them to its own.
                 If Not mainForm Is Nothing Then mainForm.tvwMain.Nodes.Clear()
                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                     f.Close()
                 Next
                 mainForm = Nothing
             End Sub)
    End Sub

    ''' <summary>
    ''' The window thread reads the registry too (frmMain's WndProc reads msgID on every message),
    ''' and Mono's registry loses track of a key that two threads open and close at once, so the
    ''' tests reach the stored settings through that thread as well.
    ''' </summary>
    Friend Function Stored(ByVal keyName As String, ByVal valueName As String) As String
        Dim value As String = Nothing
        OnUI(Sub() value = ReadUserRegValue(keyName, valueName))
        Return value
    End Function

    Friend Sub Store(ByVal keyName As String, ByVal valueName As String, ByVal value As String)
        OnUI(Sub() WriteUserRegValue(keyName, valueName, value))
    End Sub

    ''' <summary>
    ''' Deletes every stored value.
    ''' </summary>
    Friend Sub ClearSettings()
        OnUI(Sub() ClearValues(Registry.CurrentUser.CreateSubKey(AppRegKey)))
    End Sub

    Private Sub ClearValues(ByVal key As RegistryKey)
        Using key
            For Each name As String In key.GetValueNames()
                key.DeleteValue(name)
            Next
            For Each name As String In key.GetSubKeyNames()
                ClearValues(key.OpenSubKey(name, True))
            Next
        End Using
    End Sub

End Module

''' <summary>
''' A test of the program: no settings stored before it, and its windows closed and its settings
''' cleared after it.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New()
        ClearSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseWindows()
        ClearSettings()
    End Sub

End Class
