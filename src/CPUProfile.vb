' Draws a scrolling, filled line graph of one process's processor usage on a custom-painted
' control. The constructor, the Resize handler and OnFontChanged share one layout step. It places
' the plot rectangle beside the widest axis label, sizes the sample array to the plot width, and
' builds the gradient brush over that rectangle. A timer shifts the samples, stores the newest
' reading at index 0 and repaints, and OnPaint turns the array into a closed polygon. A second
' timer rebuilds the counter when the counter instance name that GetInstance derives for the
' process changes.
Imports System.Drawing.Drawing2D

Partial Public Class CPUProfile

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        _process = Process.GetCurrentProcess()
        _performanceCounter = New PerformanceCounter("Process", "% Processor Time", Me.GetInstance())
        ' The plot's left edge sits 5 px right of the "100 %" label width, so a 30 px label gives
        ' Left 35. There is a 10 px top margin, and the plot is 50 px narrower and 20 px shorter
        ' than the control.
        _rectangle = New Rectangle(CInt(Me.CreateGraphics.MeasureString("100 %", Me.Font).Width + 5), 10, Me.Width - 50, Me.Height - 20)
        _gradient = New LinearGradientBrush(_rectangle, Color.FromArgb(176, Color.Red), Color.FromArgb(176, Color.Blue), LinearGradientMode.Vertical)
        ' ReDim takes an upper bound, so a 200 px plot gives bounds 0 to 100, which is 101
        ' samples, one per two pixels.
        ReDim _data(CInt(_rectangle.Width / _pointSpacing))
    End Sub

    Private _process As Process
    ''' <summary>
    ''' Percent readings with the newest at index 0, drawn at the left edge, and older ones at
    ''' higher indexes.
    ''' </summary>
    Private _data() As Double
    Private _performanceCounter As PerformanceCounter
    ''' <summary>
    ''' Used both to size _data and to space points in OnPaint, so both stay in step.
    ''' </summary>
    Private _pointSpacing As Integer = 2
    Private _gradient As LinearGradientBrush
    Private _rectangle As Rectangle

#Region "I/O"

    Public Property Process() As Process
        Get
            Return _process
        End Get
        Set(ByVal value As Process)
            ' The setter takes over the new Process and disposes the one it replaces.
            If Not _process Is Nothing Then _process.Dispose()
            If Not _performanceCounter Is Nothing Then _performanceCounter.Dispose()
            _process = value
            ' The instance name depends on the process, so the counter is rebuilt for the new one.
            ' Where no instance is found there is no counter, and timer_Tick reads 0 and retries.
            Try
                _performanceCounter = New PerformanceCounter("Process", "% Processor Time", Me.GetInstance())
            Catch
                _performanceCounter = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Zero entries are skipped, covering both slots not yet filled since the last resize and ticks
    ''' whose reading failed. Samples 10, 0 and 30 average to 20, and an all-zero array returns 0.
    ''' </summary>
    Public ReadOnly Property AverageCPU() As Double
        Get
            Try
                Dim total As Double
                Dim sampleCount As Integer
                For Each number As Double In Me._data
                    If number <> 0 Then
                        total += number
                        sampleCount += 1
                    End If
                Next
                If sampleCount = 0 Then Return 0.0
                Return total / sampleCount
            Catch
                Return 0.0
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns the bare process name for the earliest-started process of that name, and name#i for
    ''' the one at position i. For example, the third to start gets name#2. Returns Nothing if
    ''' _process isn't found or anything throws.
    ''' </summary>
    Private Function GetInstance() As String
        Dim processes As New ArrayList
        Try
            For Each nextProcess As Process In Process.GetProcessesByName(_process.ProcessName)
                Dim added As Boolean = False
                For j As Integer = 0 To processes.Count - 1
                    ' Orders same-named processes by start time, earliest first, so each process's
                    ' position can be turned into a counter instance suffix.
                    ' One whose start time can't be read is compared with no other and goes last.
                    Try
                        If CType(processes(j), Process).StartTime > nextProcess.StartTime Then
                            ' IndexOf returns j here, so the new process goes just before the
                            ' first one that started later, which keeps the list sorted.
                            processes.Insert(processes.IndexOf(processes(j)), nextProcess)
                            added = True
                            Exit For
                        End If
                    Catch
                    End Try
                Next
                If Not added Then processes.Add(nextProcess)
            Next
            For i As Integer = 0 To processes.Count - 1
                If CType(processes(i), Process).Id = _process.Id Then
                    If i = 0 Then
                        Return _process.ProcessName
                    Else
                        Return _process.ProcessName & "#" & i
                    End If
                End If
            Next
        Catch
        Finally
            ' Finally also runs after the Returns above, so every Process object fetched by name
            ' is disposed on every path.
            For Each listed As Process In processes
                listed.Dispose()
            Next
        End Try
        Return Nothing
    End Function

#End Region

#Region "Events"

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        ' Array.Copy handles the overlap, moving each sample one slot right and dropping the one
        ' at the last index.
        Array.Copy(_data, 0, _data, 1, _data.Length - 1)
        Try
            ' The counter adds up the time on every processor, so it is divided by their count to
            ' stay within the graph's 100 percent.
            _data(0) = _performanceCounter.NextValue / Environment.ProcessorCount
        Catch
            ' One rebuild and re-read is tried in the same tick, for example after the counter was
            ' left Nothing or its instance went away. Failing that, the sample is 0, which
            ' AverageCPU ignores.
            Try
                If Not _performanceCounter Is Nothing Then _performanceCounter.Dispose()
                _performanceCounter = New PerformanceCounter("Process", "% Processor Time", Me.GetInstance())
                _data(0) = _performanceCounter.NextValue / Environment.ProcessorCount
            Catch
                _data(0) = 0.0
            End Try
        End Try
        Me.Refresh()
    End Sub

    Private Sub CPUProfile_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The brush spans the old rectangle, so it is replaced along with the layout.
        If Not _gradient Is Nothing Then _gradient.Dispose()
        Using g As Graphics = Me.CreateGraphics
            ' Same layout rule as the constructor, with the Graphics disposed after measuring.
            _rectangle = New Rectangle(CInt(g.MeasureString("100 %", Me.Font).Width + 5), 10, Me.Width - 50, Me.Height - 20)
        End Using
        Try
            ' Resizing discards the collected history. The Try guards against a plot too small to
            ' give a valid array bound or a brush.
            ReDim _data(CInt(_rectangle.Width / _pointSpacing))
            _gradient = New LinearGradientBrush(_rectangle, Color.FromArgb(176, Color.Red), Color.FromArgb(176, Color.Blue), LinearGradientMode.Vertical)
        Catch

        End Try
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ' The plot is filled black first, so grid lines, the gradient and the outline all draw
            ' on top of it.
            e.Graphics.DrawRectangle(Pens.Black, _rectangle)
            e.Graphics.FillRectangle(Brushes.Black, _rectangle)

            'Section Lines
            For lineY As Single = _rectangle.Top To _rectangle.Bottom Step CSng(_rectangle.Height / 10)
                e.Graphics.DrawLine(Pens.DarkGreen, _rectangle.Left, lineY, _rectangle.Right, lineY)
            Next
            ' Vertical grid lines fall every 1/25 of the width. The horizontal ones above fall
            ' every tenth of the height, matching the 10 % labels.
            For lineX As Single = _rectangle.Left To _rectangle.Right Step CSng(_rectangle.Width / 25)
                e.Graphics.DrawLine(Pens.DarkGreen, lineX, _rectangle.Top, lineX, _rectangle.Bottom)
            Next

            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

            ' Labels run from 0 % to 100 % in steps of 10, each centred on its height. On a 200 px
            ' plot, 50 % is centred 100 px above the bottom.
            Dim t As Single = 0.0F
            Dim sf As SizeF
            Do
                sf = e.Graphics.MeasureString(t & " %", Font)
                e.Graphics.DrawString(t & " %", Font, Brushes.Black, 0, _rectangle.Bottom - t * _rectangle.Height / 100 - sf.Height / 2)
                t += 10.0F
            Loop While t <= 100.0F

            'Create graph points
            Dim graphPoints(UBound(_data) + 2) As Point
            ' graphPoints has two more entries than _data. The bottom-left corner comes first and
            ' the bottom-right corner last, so the filled shape closes along the baseline. Sample
            ' i sits at x = Left + 2i, and a 25 % sample on a 200 px plot sits 50 px above Bottom.
            Dim i As Integer
            For i = 0 To UBound(_data)
                If i = 0 Then
                    graphPoints(0).X = _rectangle.Left
                    graphPoints(0).Y = _rectangle.Bottom
                End If
                graphPoints(i + 1).X = _rectangle.Left + _pointSpacing * i
                graphPoints(i + 1).Y = _rectangle.Bottom - CInt(_data(i) * _rectangle.Height / 100)
                If i = UBound(_data) Then
                    graphPoints(i + 2).X = _rectangle.Right
                    graphPoints(i + 2).Y = _rectangle.Bottom
                End If
            Next

            'Create point types
            Dim types(UBound(graphPoints)) As Byte
            ' Every point is given type 1, a line point, so the path is made only of straight
            ' segments.
            Dim j As Integer
            For j = 0 To UBound(types)
                types(j) = 1
            Next

            'Create graphic path for gradient fill
            Dim graphPath As New GraphicsPath(graphPoints, types)

            'Create region of shape defined by primary graphics path for gradient fill
            Dim graphRegion As New Region(graphPath)

            'Fill primary region with gradient brush
            e.Graphics.FillRegion(_gradient, graphRegion)
            ' The region and path are GDI+ objects released right after the fill.
            graphRegion.Dispose()
            graphPath.Dispose()

            'Draw outline of primary graph
            e.Graphics.DrawLines(Pens.Red, graphPoints)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A new font changes the label width, so the layout, brush and sample array are rebuilt as on
    ''' resize, and the history is cleared.
    ''' </summary>
    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        If Not _gradient Is Nothing Then _gradient.Dispose()
        _rectangle = New Rectangle(CInt(Me.CreateGraphics.MeasureString("100 %", Me.Font).Width + 5), 10, Me.Width - 50, Me.Height - 20)
        _gradient = New LinearGradientBrush(_rectangle, Color.FromArgb(176, Color.Red), Color.FromArgb(176, Color.Blue), LinearGradientMode.Vertical)
        ReDim _data(CInt(_rectangle.Width / _pointSpacing))
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' An instance suffix can shift while the process runs. If an earlier-started process of the
    ''' same name exits, name#2 becomes name#1, so the counter is rebuilt whenever the derived name
    ''' differs.
    ''' </summary>
    Private Sub instanceTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles instanceTimer.Tick
        Try
            If Me.GetInstance() <> _performanceCounter.InstanceName Then
                If Not _performanceCounter Is Nothing Then _performanceCounter.Dispose()
                _performanceCounter = New PerformanceCounter("Process", "% Processor Time", Me.GetInstance())
            End If
        Catch
        End Try
    End Sub

#End Region

End Class
