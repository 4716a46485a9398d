' Shows live traffic for one network adapter as text labels and as a rolling line chart. On load
' the chart gets four line series, and a one-second timer starts on the form's thread. The first
' tick fills the list box with one monitor per "Network Interface" counter instance. Each monitor
' takes its starting raw counts as a baseline. Every tick then refreshes every monitor and shows,
' for the selected adapter, the totals since that baseline and the change since the last tick,
' both divided by 1024. The chart keeps at most 25 points per series and 25 axis labels.
Imports Nevron.NChart
Imports Nevron.GraphicsCore
Imports Nevron.Utility
Imports System.ComponentModel
Imports BossMisc
Imports DevExpress.XtraBars

Partial Public Class NetworkPerformanceForm

    ''' <summary>
    ''' Created and started in the Load handler, and stopped and released in the Disposed handler.
    ''' </summary>
    Private netTimer As System.Timers.Timer
    ''' <summary>
    ''' Makes the adapters get listed only once, on the first timer tick rather than during Load.
    ''' </summary>
    Private isActive As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Wraps the received and sent counters for one interface instance; ToString returns the
    ''' instance name, so the list box shows adapter names.
    ''' </summary>
    Private Class AdapterPerformanceMonitor
        Private rxCounter As PerformanceCounter
        Private txCounter As PerformanceCounter
        Private name As String
        ''' <summary>
        ''' Raw counts taken at construction; the Total properties are measured from these, so they
        ''' start at zero.
        ''' </summary>
        Private rxInitial, txInitial As Long
        Private rxValue, txValue As Long
        ''' <summary>
        ''' Change between the last two refresh calls, zero until the first refresh. For example,
        ''' raw values 5000 then 7048 give a delta of 2048, which the form shows as 2 KBPS.
        ''' </summary>
        Private rxDelta, txDelta As Long


        ''' <summary>
        ''' Private, so a monitor can only be built with an adapter name.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Sub New(ByVal AdapterName As String)
            Me.name = AdapterName
            rxCounter = New PerformanceCounter("Network Interface", "Bytes Received/sec", Me.name)
            txCounter = New PerformanceCounter("Network Interface", "Bytes Sent/sec", Me.name)

            ' The first sample sets both the current value and the baseline.
            rxValue = rxCounter.NextSample().RawValue
            rxInitial = rxValue

            txValue = txCounter.NextSample().RawValue
            txInitial = txValue
        End Sub

        Public ReadOnly Property TotalBytesSent() As Long
            Get
                Return txValue - txInitial
            End Get
        End Property

        Public ReadOnly Property TotalBytesReceived() As Long
            Get
                Return rxValue - rxInitial
            End Get
        End Property

        Public ReadOnly Property BytesSent() As Long
            Get
                Return txDelta
            End Get
        End Property

        Public ReadOnly Property BytesReceived() As Long
            Get
                Return rxDelta
            End Get
        End Property

        ''' <summary>
        ''' Reads a new raw value for each direction and stores its difference from the previous
        ''' read, so each delta covers the time since the last call; the form calls this once per
        ''' one-second tick.
        ''' </summary>
        Public Sub refresh()
            Dim rxOld As Long, txOld As Long

            rxOld = rxValue
            txOld = txValue

            rxValue = rxCounter.NextSample().RawValue
            rxDelta = rxValue - rxOld
            txValue = txCounter.NextSample().RawValue
            txDelta = txValue - txOld
        End Sub

        Public Overrides Function ToString() As String
            Return Me.name
        End Function
    End Class

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Performance"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Return "Network"
        End Get
    End Property

    Private Sub LoadHelp()
    End Sub
    ''' <summary>
    ''' Lists every counter instance except the one whose name exactly matches the loopback text,
    ''' then selects the first so the tick has something to show; with no adapters nothing is
    ''' selected and ticks do no work.
    ''' </summary>
    Private Sub CustomInitialize()
        Dim objPerformanceCounter As New System.Diagnostics.PerformanceCounterCategory("Network Interface")
        Dim str As String

        For Each str In objPerformanceCounter.GetInstanceNames

            'Add the network adapter.
            If str <> "MS TCP Loopback interface" Then
                Me.lvAdapters.Items.Add(New AdapterPerformanceMonitor(str))
            End If
        Next

        'Select the first available item.
        If Me.lvAdapters.Items.Count > 0 Then Me.lvAdapters.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Runs on the UI thread because the timer's SynchronizingObject is the form.
    ''' </summary>
    Private Sub netTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If Not Me.isActive Then
            Me.isActive = True
            CustomInitialize()
        End If

        ' With no selection nothing happens, and the monitors are not refreshed either.
        If Me.lvAdapters.SelectedItem Is Nothing Then
        Else
            Dim adapter As AdapterPerformanceMonitor
            ' All adapters are refreshed, not just the selected one, so a newly selected adapter's
            ' deltas still cover only the last tick.
            For Each adapter In lvAdapters.Items
                adapter.refresh()
            Next

            adapter = CType(Me.lvAdapters.SelectedItem, AdapterPerformanceMonitor)
            If chkBytesReceived.Checked Then
                ' Convert.ToInt32 on a Double rounds to the nearest even number: 1536/1024 = 1.5
                ' gives 2, and 2560/1024 = 2.5 gives 2 as well.
                Me.lReceived.Text = Convert.ToInt32(adapter.TotalBytesReceived / 1024) & " K"
            End If
            If chkBytesSent.Checked Then
                Me.lSent.Text = Convert.ToInt32(adapter.TotalBytesSent / 1024) & " K"
            End If
            If chkDownload.Checked Then
                Me.lDownload.Text = Convert.ToInt32(adapter.BytesReceived / 1024) & " KBPS"
            End If
            If chkUpload.Checked Then
                Me.lUpload.Text = Convert.ToInt32(adapter.BytesSent / 1024) & " KBPS"
            End If

            ' All four values are worked out every tick, but only series whose checkbox is ticked
            ' receive a point.
            Dim byteV1 As Integer = Convert.ToInt32(adapter.TotalBytesReceived / 1024)
            Dim byteV2 As Integer = Convert.ToInt32(adapter.TotalBytesSent / 1024)
            Dim byteV3 As Integer = Convert.ToInt32(adapter.BytesReceived / 1024)
            Dim byteV4 As Integer = Convert.ToInt32(adapter.BytesSent / 1024)

            If chkBytesReceived.Checked Then mByteLine1.Values.Add(byteV1)
            If chkBytesSent.Checked Then mByteLine2.Values.Add(byteV2)
            If chkDownload.Checked Then mByteLine3.Values.Add(byteV3)
            If chkUpload.Checked Then mByteLine4.Values.Add(byteV4)

            ' One X label is added per tick whatever the checkboxes say, so labels and points stay
            ' matched through the shared counter.
            mByteChart.Axis(StandardAxis.PrimaryX).Labels.Add(mByteCounter.ToString)
            Dim xNum As Integer = 25

            ' Each overflowing series drops its oldest point. Only the first checked series in the
            ' order 1 to 4 also drops a label, so these branches remove at most one label per
            ' tick.
            If chkBytesReceived.Checked Then
                If mByteLine1.Values.Count > xNum Then
                    mByteLine1.Values.RemoveAt(0)
                    mByteChart.Axis(StandardAxis.PrimaryX).Labels.RemoveAt(0)
                End If
            End If

            If mByteLine2.Values.Count > xNum Then
                mByteLine2.Values.RemoveAt(0)
                If chkBytesReceived.Checked = False Then
                    mByteChart.Axis(StandardAxis.PrimaryX).Labels.RemoveAt(0)
                End If
            End If
            If mByteLine3.Values.Count > xNum Then
                mByteLine3.Values.RemoveAt(0)
                If chkBytesReceived.Checked = False And chkBytesSent.Checked = False Then
                    mByteChart.Axis(StandardAxis.PrimaryX).Labels.RemoveAt(0)
                End If
            End If
            If mByteLine4.Values.Count > xNum Then
                mByteLine4.Values.RemoveAt(0)
                If chkBytesReceived.Checked = False And chkBytesSent.Checked = False And chkDownload.Checked = False Then
                    mByteChart.Axis(StandardAxis.PrimaryX).Labels.RemoveAt(0)
                End If
            End If

            ' Keeps the label count at 25 in the end; when no series is checked the branches above
            ' remove no label, so this loop does the trimming.
            While mByteChart.Axis(StandardAxis.PrimaryX).Labels.Count > xNum
                mByteChart.Axis(StandardAxis.PrimaryX).Labels.RemoveAt(0)
            End While

            ' The tick number becomes the next X label's text.
            mByteCounter = mByteCounter + 1
            byteChart.Refresh()
            ' Handles pending window messages right after the chart redraw.
            Application.DoEvents()

        End If

    End Sub

    ''' <summary>
    ''' Sets up the chart and its four series, then starts the timer last so the series exist before
    ''' the first tick uses them.
    ''' </summary>
    Private Sub NetworkPerformanceForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHelp()
        byteChart.Settings.RenderSurface = RenderSurface.OpenGL
        byteChart.Legends(0).Mode = LegendMode.Disabled
        byteChart.Legends(0).Data.TextProps.Font = New Font("Arial", 7, FontStyle.Regular)

        ' The first chart in the control is kept for the tick handler to add points and labels to.
        Me.mByteChart = Me.byteChart.Charts(0)
        Me.mByteChart.Axis(StandardAxis.Depth).Visible = False
        Me.mByteChart.View.SetPredefinedProjection(PredefinedProjection.Orthogonal)
        Me.mByteChart.MarginMode = MarginMode.Stretch
        Me.mByteChart.Margins = New RectangleF(10.0F, 10.0F, 80.0F, 80.0F)

        Me.mByteChart.Wall(ChartWallType.Floor).Width = 0.0F
        ' Turning off automatic labels lets the X axis use the tick numbers added in the tick
        ' handler.
        Me.mByteChart.Axis(StandardAxis.PrimaryX).DimensionScale.AutoLabels = False
        Me.mByteChart.Axis(StandardAxis.PrimaryX).DimensionScale.NumberOfDataPointsBetweenLabels = 5
        Me.mByteChart.Axis(StandardAxis.PrimaryX).DimensionScale.NumberOfDataPointsBetweenTicks = 15

        Me.mByteChart.Axis(StandardAxis.PrimaryY).NumericScale.MinorTickCount = 0
        Me.mByteChart.Axis(StandardAxis.PrimaryY).OuterTickLength = 0.0F
        Me.mByteChart.Axis(StandardAxis.PrimaryY).InnerTickLength = 0.0F
        Me.mByteChart.Axis(StandardAxis.PrimaryY).Text.Font = New Font("Arial", 7, FontStyle.Regular)

        '**********************************************************
        ' Add Byte Series And Customize Appearance
        '**********************************************************

        mByteLine1 = CType(Me.mByteChart.Series.Add(SeriesType.Line), NLineSeries)
        ' The series are added in checkbox order (received total, sent total, download, upload),
        ' and the trimming logic relies on that order.
        mByteLine1.Name = "Total Bytes Received"
        mByteLine1.MultiLineMode = MultiLineMode.Series
        mByteLine1.DataLabels.Mode = DataLabelsMode.None
        mByteLine1.Values.ValueFormat.Format = ValueFormat.Custom
        mByteLine1.Values.ValueFormat.CustomFormat = "0.0"
        mByteLine1.LineBorder.Color = Color.Navy
        mByteLine1.LineBorder.Width = 3
        mByteLine1.LineFillEffect.SetSolidColor(Color.Navy)


        mByteLine2 = CType(Me.mByteChart.Series.Add(SeriesType.Line), NLineSeries)
        mByteLine2.Name = "Total Bytes Sent"
        mByteLine2.MultiLineMode = MultiLineMode.Series
        mByteLine2.DataLabels.Mode = DataLabelsMode.None
        mByteLine2.Values.ValueFormat.Format = ValueFormat.Custom
        mByteLine2.Values.ValueFormat.CustomFormat = "0.0"
        mByteLine2.LineBorder.Color = Color.Teal
        mByteLine2.LineBorder.Width = 3
        mByteLine2.LineFillEffect.SetSolidColor(Color.Teal)

        mByteLine3 = CType(Me.mByteChart.Series.Add(SeriesType.Line), NLineSeries)
        mByteLine3.Name = "Download Speed"
        mByteLine3.MultiLineMode = MultiLineMode.Series
        mByteLine3.DataLabels.Mode = DataLabelsMode.None
        mByteLine3.Values.ValueFormat.Format = ValueFormat.Custom
        mByteLine3.Values.ValueFormat.CustomFormat = "0.0"
        mByteLine3.LineBorder.Color = Color.Red
        mByteLine3.LineBorder.Width = 3
        mByteLine3.LineFillEffect.SetSolidColor(Color.Red)

        mByteLine4 = CType(Me.mByteChart.Series.Add(SeriesType.Line), NLineSeries)
        mByteLine4.Name = "Upload Speed"
        mByteLine4.MultiLineMode = MultiLineMode.Series
        mByteLine4.DataLabels.Mode = DataLabelsMode.None
        mByteLine4.Values.ValueFormat.Format = ValueFormat.Custom
        mByteLine4.Values.ValueFormat.CustomFormat = "0.0"

        mByteLine4.LineBorder.Color = Color.Olive
        mByteLine4.LineBorder.Width = 3
        mByteLine4.LineFillEffect.SetSolidColor(Color.Olive)

        ' An interval of 1000 ms makes each per-tick delta roughly a per-second rate. Marshalling
        ' to the form is needed because the Elapsed handler updates controls directly.
        netTimer = New System.Timers.Timer(1000)
        AddHandler netTimer.Elapsed, AddressOf netTimer_Elapsed
        netTimer.SynchronizingObject = Me
        netTimer.Enabled = True
        netTimer.Start()
    End Sub

    ''' <summary>
    ''' Stops the timer and detaches its handler so no tick runs against controls that are being
    ''' disposed.
    ''' </summary>
    Private Sub NetworkPerformanceForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If netTimer IsNot Nothing Then
            netTimer.Stop()
            RemoveHandler netTimer.Elapsed, AddressOf netTimer_Elapsed
            netTimer.Dispose()
            netTimer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The chart's first NChart, assigned in Load.
    ''' </summary>
    Private mByteChart As NChart
    Private mByteLine1 As NLineSeries
    Private mByteLine2 As NLineSeries
    Private mByteLine3 As NLineSeries
    Private mByteLine4 As NLineSeries
    ''' <summary>
    ''' Counts timer ticks and gives each X label its text.
    ''' </summary>
    Private mByteCounter As Integer
    Private mbByteUpdating As Boolean
End Class
