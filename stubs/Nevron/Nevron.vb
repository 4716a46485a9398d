' Stand-in for the Nevron chart control (Nevron.NChart, .GraphicsCore, .Utility, .Standard), which cannot
' be had here: a plain control holding its charts, axes, legends and series. It has one chart and one
' legend from the start, and keeps them when the designer assigns Nothing from resources. It paints each
' chart in its margins: the Y axis from 0 to the largest value, the X axis with every so many of its
' labels, and each line series as a polyline in its line colour and width. Projection, walls, value
' formats, fill effects and the legend's look are taken, not drawn.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Nevron.GraphicsCore
Imports Nevron.Utility

Namespace Nevron.Standard
    Public Class NBackground
    End Class

    Public Class NLabelCollection
    End Class

    Public Class NWatermarkCollection
    End Class
End Namespace

Namespace Nevron.GraphicsCore
    Public Enum RenderSurface
        OpenGL
    End Enum

    Public Class NTextProps
        Public Font As Font = Control.DefaultFont
    End Class

    Public Class NLineBorder
        Public Color As Color = Color.Black
        Public Width As Integer = 1
    End Class

    Public Class NFillEffect
        Public Sub SetSolidColor(ByVal color As Color)
        End Sub
    End Class
End Namespace

Namespace Nevron.Utility
    Public Enum ValueFormat
        Custom
    End Enum

    Public Class NValueFormatter
        Public Format As ValueFormat
        Public CustomFormat As String
    End Class
End Namespace

Namespace Nevron.NChart

    Public Class NChartControl
        Inherits Control

        Private mCharts As New NChartCollection
        Private mLegends As New NLegendCollection
        Private mSettings As New NSettings
        Public Background As Nevron.Standard.NBackground
        Public InteractivityOperations As NInteractivityOperationsCollection
        Public Labels As Nevron.Standard.NLabelCollection
        Public Watermarks As Nevron.Standard.NWatermarkCollection

        Public Sub New()
            mCharts.Add(New NChart)
            mLegends.Add(New NLegend)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Charts() As NChartCollection
            Get
                Return mCharts
            End Get
            Set(ByVal value As NChartCollection)
                If value IsNot Nothing Then mCharts = value
            End Set
        End Property

        Public Property Legends() As NLegendCollection
            Get
                Return mLegends
            End Get
            Set(ByVal value As NLegendCollection)
                If value IsNot Nothing Then mLegends = value
            End Set
        End Property

        Public Property Settings() As NSettings
            Get
                Return mSettings
            End Get
            Set(ByVal value As NSettings)
                If value IsNot Nothing Then mSettings = value
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each chart As NChart In mCharts
                chart.Paint(e.Graphics, ClientRectangle)
            Next
        End Sub
    End Class

    Public Class NChartCollection
        Inherits Collection(Of NChart)
    End Class

    Public Class NLegendCollection
        Inherits Collection(Of NLegend)
    End Class

    Public Class NInteractivityOperationsCollection
    End Class

    Public Class NSettings
        ''' <summary>
        ''' Every chart is painted with GDI+ in OnPaint, whatever RenderSurface holds, whereas in
        ''' Nevron the OpenGL surface makes the control render through OpenGL.
        ''' </summary>
        Public RenderSurface As RenderSurface
    End Class

    Public Enum LegendMode
        Disabled
    End Enum

    Public Class NLegend
        Public Mode As LegendMode
        Public ReadOnly Data As New NLegendData
    End Class

    Public Class NLegendData
        Public ReadOnly TextProps As New NTextProps
    End Class

    Public Enum StandardAxis
        PrimaryX
        PrimaryY
        Depth
    End Enum

    Public Enum PredefinedProjection
        Orthogonal
    End Enum

    Public Enum MarginMode
        Stretch
    End Enum

    Public Enum ChartWallType
        Floor
    End Enum

    Public Enum SeriesType
        Line
    End Enum

    Public Enum MultiLineMode
        Series
    End Enum

    Public Enum DataLabelsMode
        None
    End Enum

    Public Class NChart
        Private ReadOnly axes As New Dictionary(Of StandardAxis, NAxis)
        Private ReadOnly walls As New Dictionary(Of ChartWallType, NChartWall)
        Public ReadOnly View As New NChartView
        Public ReadOnly Series As New NSeriesCollection
        Public MarginMode As MarginMode
        ''' <summary>The plot area in percents of the control: left, top, width and height.</summary>
        Public Margins As New RectangleF(10.0F, 10.0F, 80.0F, 80.0F)

        Public Function Axis(ByVal which As StandardAxis) As NAxis
            If Not axes.ContainsKey(which) Then axes(which) = New NAxis
            Return axes(which)
        End Function

        Public Function Wall(ByVal which As ChartWallType) As NChartWall
            If Not walls.ContainsKey(which) Then walls(which) = New NChartWall
            Return walls(which)
        End Function

        Friend Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle)
            Dim area As New RectangleF(bounds.Width * Margins.X / 100, bounds.Height * Margins.Y / 100, _
                                       bounds.Width * Margins.Width / 100, bounds.Height * Margins.Height / 100)
            Dim count As Integer = 0
            ' Values are scaled from 0 to top, and top starts at 1, so a series whose values are
            ' all below 1 (say 0.5 and 0.2) is drawn at half and a fifth of the height, and
            ' negative values fall below the plot area. Nevron scales its value axis to the data
            ' instead.
            Dim top As Double = 1
            For Each line As NLineSeries In Series
                count = Math.Max(count, line.Values.Count)
                For Each v As Double In line.Values
                    top = Math.Max(top, v)
                Next
            Next
            Dim stepX As Single = area.Width / Math.Max(count - 1, 1)

            Dim y As NAxis = Axis(StandardAxis.PrimaryY)
            If y.Visible Then
                g.DrawLine(Pens.Gray, area.Left, area.Top, area.Left, area.Bottom)
                Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                g.DrawString(top.ToString(), y.Text.Font, Brushes.Black, area.Left - 2, area.Top, right)
                g.DrawString("0", y.Text.Font, Brushes.Black, area.Left - 2, area.Bottom, right)
            End If
            Dim x As NAxis = Axis(StandardAxis.PrimaryX)
            If x.Visible Then
                g.DrawLine(Pens.Gray, area.Left, area.Bottom, area.Right, area.Bottom)
                Dim every As Integer = Math.Max(x.DimensionScale.NumberOfDataPointsBetweenLabels, 1)
                Dim centre As New StringFormat With {.Alignment = StringAlignment.Center}
                For i As Integer = 0 To Math.Min(x.Labels.Count, Math.Max(count, 1)) - 1 Step every
                    ' Ticks are drawn only where a label is drawn, each a fixed 3 pixels long.
                    ' OuterTickLength, InnerTickLength, NumberOfDataPointsBetweenTicks and
                    ' MinorTickCount are never read, whereas Nevron uses them to draw its ticks.
                    g.DrawLine(Pens.Gray, area.Left + i * stepX, area.Bottom, area.Left + i * stepX, area.Bottom + 3)
                    g.DrawString(x.Labels(i), x.Text.Font, Brushes.Black, area.Left + i * stepX, area.Bottom + 3, centre)
                Next
            End If

            For Each line As NLineSeries In Series
                If line.Values.Count < 2 Then Continue For
                Dim points(line.Values.Count - 1) As PointF
                For i As Integer = 0 To points.Length - 1
                    points(i) = New PointF(area.Left + i * stepX, CSng(area.Bottom - line.Values(i) / top * area.Height))
                Next
                Using pen As New Pen(line.LineBorder.Color, line.LineBorder.Width)
                    g.DrawLines(pen, points)
                End Using
            Next
        End Sub
    End Class

    Public Class NChartView
        Public Sub SetPredefinedProjection(ByVal projection As PredefinedProjection)
        End Sub
    End Class

    Public Class NChartWall
        Public Width As Single
    End Class

    Public Class NAxis
        Public Visible As Boolean = True
        Public ReadOnly Labels As New List(Of String)
        Public ReadOnly Text As New NTextProps
        Public OuterTickLength, InnerTickLength As Single
        Public ReadOnly DimensionScale As New NDimensionScale
        Public ReadOnly NumericScale As New NNumericScale
    End Class

    Public Class NDimensionScale
        Public AutoLabels As Boolean = True
        Public NumberOfDataPointsBetweenLabels As Integer = 1
        Public NumberOfDataPointsBetweenTicks As Integer = 1
    End Class

    Public Class NNumericScale
        Public MinorTickCount As Integer
    End Class

    Public Class NSeriesCollection
        Inherits Collection(Of NLineSeries)

        Public Overloads Function Add(ByVal type As SeriesType) As NLineSeries
            Dim series As New NLineSeries
            Add(series)
            Return series
        End Function
    End Class

    Public Class NLineSeries
        Public Name As String
        Public MultiLineMode As MultiLineMode
        Public ReadOnly DataLabels As New NDataLabels
        Public ReadOnly Values As New NDataSeries
        Public ReadOnly LineBorder As New NLineBorder
        Public ReadOnly LineFillEffect As New NFillEffect
    End Class

    Public Class NDataLabels
        Public Mode As DataLabelsMode
    End Class

    Public Class NDataSeries
        Inherits List(Of Double)

        Public ReadOnly ValueFormat As New NValueFormatter
    End Class
End Namespace
