' Stand-in for the chart control: line series drawn over two axes with a title and a legend, with
' only the members that LoadChart uses.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line = 3
    End Enum

    ''' <summary>A position in percent of the chart's size.</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Axis
        Public Property LineWidth As Integer = 1
        Public Property Title As String = ""
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property Position As New ElementPosition
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Title
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint With {.XValue = xValue, .YValues = {yValue}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property BorderWidth As Integer = 1
        Public Property MarkerBorderWidth As Integer = 1
        Public Property MarkerColor As Color
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function

        Public Sub Invalidate()
            owner.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ' The framework's default palette, in order.
        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65),
            Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191)}
        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Titles As New Collection(Of Title)
        Public ReadOnly Property Series As SeriesCollection
        Public Property BorderlineWidth As Integer = 1

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim top = 0
            For Each t In Titles
                Dim size = g.MeasureString(t.Text, Font)
                g.DrawString(t.Text, Font, Brushes.Black, (Width - size.Width) / 2, top + 4)
                top += CInt(size.Height) + 4
            Next
            Dim area = ChartAreas.FirstOrDefault()
            If area Is Nothing Then Return
            Dim box As New RectangleF(0, top, Width, Height - top)
            If Not area.Position.Auto Then
                box = New RectangleF(area.Position.X * Width / 100, area.Position.Y * Height / 100,
                                     area.Position.Width * Width / 100, area.Position.Height * Height / 100)
            End If
            ' The plot sits inside the area, leaving room for the tick labels and axis titles.
            Dim plot = RectangleF.FromLTRB(box.Left + 60, box.Top + 25, box.Right - 10, box.Bottom - 45)
            ' Points of every series are pooled and drawn on the first chart area whatever the
            ' series' ChartArea names, unlike the real chart, which plots each series in the area
            ' it names.
            Dim pts = Series.SelectMany(Function(s) s.Points).ToList()
            Dim xs = pts.Select(Function(p) p.XValue).Concat({0.0}).ToList()
            Dim ys = pts.Select(Function(p) p.YValues(0)).Concat({0.0}).ToList()
            Dim xAxis = Scale(xs.Min(), xs.Max()), yAxis = Scale(ys.Min(), ys.Max())
            Dim toX = Function(v As Double) CSng(plot.Left + (v - xAxis(0)) / (xAxis(1) - xAxis(0)) * plot.Width)
            Dim toY = Function(v As Double) CSng(plot.Bottom - (v - yAxis(0)) / (yAxis(1) - yAxis(0)) * plot.Height)
            Using grid As New Pen(Color.LightGray)
                Dim v = xAxis(0)
                While v <= xAxis(1) + xAxis(2) / 2
                    g.DrawLine(grid, toX(v), plot.Top, toX(v), plot.Bottom)
                    g.DrawString(v.ToString("0.##"), Font, Brushes.Black, toX(v) - 10, plot.Bottom + 4)
                    v += xAxis(2)
                End While
                v = yAxis(0)
                While v <= yAxis(1) + yAxis(2) / 2
                    g.DrawLine(grid, plot.Left, toY(v), plot.Right, toY(v))
                    g.DrawString(v.ToString("0.##"), Font, Brushes.Black, plot.Left - 40, toY(v) - 7)
                    v += yAxis(2)
                End While
            End Using
            ' Both axes are drawn with AxisX.LineWidth and AxisY.LineWidth is never read, whereas
            ' the real chart draws each axis with its own width.
            Using axisPen As New Pen(Color.Black, area.AxisX.LineWidth)
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
            End Using
            g.DrawString(area.AxisX.Title, Font, Brushes.Black, plot.Left + plot.Width / 2 - 30, plot.Bottom + 22)
            g.DrawString(area.AxisY.Title, Font, Brushes.Black, box.Left, box.Top)
            ' Each series is a line through its points in order; the legend to the right of the area.
            Dim legendY = box.Top + 10
            ' An entry is drawn for each series even when Legends is empty and whatever its Legend
            ' property says, unlike the real chart, which shows no legend without a Legend object.
            For i = 0 To Series.Count - 1
                Dim s = Series(i)
                Using pen As New Pen(Palette(i Mod Palette.Length), s.BorderWidth)
                    ' ChartType is never read, so every series comes out as a line; the real chart
                    ' draws each series in the style its chart type gives.
                    If s.Points.Count > 1 Then g.DrawLines(pen, s.Points.Select(Function(p) New PointF(toX(p.XValue), toY(p.YValues(0)))).ToArray())
                    g.DrawLine(pen, box.Right + 10, legendY + 7, box.Right + 40, legendY + 7)
                End Using
                g.DrawString(s.Name, Font, Brushes.Black, box.Right + 45, legendY)
                legendY += 20
            Next
        End Sub

        ''' <summary>Axis minimum, maximum and interval: 1, 2 or 5 times a power of ten, about five steps.</summary>
        Private Shared Function Scale(min As Double, max As Double) As Double()
            If max <= min Then max = min + 1
            Dim raw = (max - min) / 5
            Dim p = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim [step] = If(raw <= p, p, If(raw <= 2 * p, 2 * p, If(raw <= 5 * p, 5 * p, 10 * p)))
            Return {Math.Floor(min / [step]) * [step], Math.Ceiling(max / [step]) * [step], [step]}
        End Function
    End Class

End Namespace
