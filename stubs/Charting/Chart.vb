' Stand-in for the chart control of System.Windows.Forms.DataVisualization.Charting, whose Mono
' build cannot run Tab1's chart. It holds only the types and members Tab1 uses, keeps the series
' points and the axis and position settings it is given, and draws each enabled series as a line
' in its chart area, with the title. It is not the charting library.
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum GridTickTypes
        None
        Gridline
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
    End Enum

    Public Enum TextOrientation
        Auto
        Horizontal
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private paintPending As Boolean

        Public ReadOnly Property ChartAreas As New ChartAreaCollection(Me)
        Public ReadOnly Property Series As New SeriesCollection(Me)
        Public ReadOnly Property Titles As New List(Of Title)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        ' Asks for one repaint however many values change before it runs.
        Friend Sub Changed()
            If Not paintPending Then
                paintPending = True
                Invalidate()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            paintPending = False
            Dim g As Graphics = e.Graphics
            Dim top As Single = 2
            For Each t As Title In Titles
                ' A title without a font is drawn in the chart control's font, while in the
                ' library a Title has its own default font, so Font is not empty there.
                Dim size As SizeF = g.MeasureString(t.Text, If(t.Font, Font))
                g.DrawString(t.Text, If(t.Font, Font), Brushes.Black, (Width - size.Width) / 2, top)
                top += size.Height
            Next
            For Each area As ChartArea In ChartAreas
                area.Draw(g, ClientSize)
            Next
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits List(Of ChartArea)
        Private ReadOnly owner As Chart

        Friend Sub New(chart As Chart)
            owner = chart
        End Sub

        Public Shadows Sub Add(area As ChartArea)
            area.Chart = owner
            MyBase.Add(area)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits List(Of Series)
        Private ReadOnly owner As Chart

        Friend Sub New(chart As Chart)
            owner = chart
        End Sub

        Public Shadows Function Add(name As String) As Series
            Dim item As New Series(owner, name)
            MyBase.Add(item)
            Return item
        End Function
    End Class

    Public Class Title
        Public Property Name As String
        Public Property Text As String
        Public Property Font As Font
    End Class

    Public Class ElementPosition
        ''' <summary>
        ''' Draw places the area by X, Y, Width and Height whatever Auto holds, and setting them
        ''' neither clears Auto nor checks the 0 to 100 range; in the library Auto lays the area out
        ''' itself, setting a coordinate turns Auto off, and values outside 0 to 100 throw.
        ''' </summary>
        Public Property Auto As Boolean = True
        Public Property X As Single = 0
        Public Property Y As Single = 0
        Public Property Width As Single = 100
        Public Property Height As Single = 100
    End Class

    Public Class ChartArea
        Friend Chart As Chart
        Public Property Name As String
        Public ReadOnly Property Position As New ElementPosition
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisY2 As Axis

        Public Sub New()
            AxisX = New Axis(Me)
            AxisY = New Axis(Me)
            AxisY2 = New Axis(Me)
        End Sub

        ' The scale is worked out from the axes and the points at every paint, so this only
        ' repaints.
        Public Sub RecalculateAxesScale()
            If Chart IsNot Nothing Then Chart.Changed()
        End Sub

        Friend Sub Draw(g As Graphics, size As Size)
            Dim plot As New RectangleF(Position.X / 100 * size.Width, Position.Y / 100 * size.Height,
                                       Position.Width / 100 * size.Width, Position.Height / 100 * size.Height)
            g.DrawRectangle(Pens.Black, plot.X, plot.Y, plot.Width, plot.Height)
            Dim shown As New List(Of Series)
            For Each s As Series In Chart.Series
                If s.Enabled AndAlso s.Points.Count > 1 Then shown.Add(s)
            Next
            Dim xMin As Double, xMax As Double
            AxisX.Bounds(shown, Function(p) p.XValue, xMin, xMax)
            ' Each Y axis is scaled once, from the series drawn against it.
            Dim yLow(1) As Double, yHigh(1) As Double
            For Each type In {AxisType.Primary, AxisType.Secondary}
                Dim axis As Axis = If(type = AxisType.Secondary, AxisY2, AxisY)
                axis.Bounds(shown.FindAll(Function(o) o.YAxisType = type), Function(p) p.YValues(0), yLow(type), yHigh(type))
            Next
            Dim clip As Region = g.Clip
            g.SetClip(plot)
            For Each s As Series In shown
                Dim yMin As Double = yLow(s.YAxisType), yMax As Double = yHigh(s.YAxisType)
                Dim pts(s.Points.Count - 1) As PointF
                For i As Integer = 0 To s.Points.Count - 1
                    pts(i) = New PointF(CSng(plot.Left + (s.Points(i).XValue - xMin) / (xMax - xMin) * plot.Width),
                                        CSng(plot.Bottom - (s.Points(i).YValues(0) - yMin) / (yMax - yMin) * plot.Height))
                Next
                Using pen As New Pen(If(s.Color.IsEmpty, Color.Black, s.Color), s.BorderWidth)
                    g.DrawLines(pen, pts)
                End Using
            Next
            g.Clip = clip
        End Sub
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
    End Class

    Public Class Grid
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property GridTicks As GridTickTypes
    End Class

    Public Class Axis
        Private ReadOnly area As ChartArea
        Private min As Double = Double.NaN
        Private max As Double = Double.NaN
        Public ReadOnly Property CustomLabels As New List(Of CustomLabel)
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MajorGrid As New Grid
        Public Property IsLabelAutoFit As Boolean = True
        Public Property TextOrientation As TextOrientation

        Friend Sub New(owner As ChartArea)
            area = owner
        End Sub

        ''' <summary>
        ''' NaN, the starting value, leaves the bound to the points.
        ''' </summary>
        Public Property Minimum As Double
            Get
                Return min
            End Get
            Set(value As Double)
                min = value
                area.RecalculateAxesScale()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return max
            End Get
            Set(value As Double)
                max = value
                area.RecalculateAxesScale()
            End Set
        End Property

        ' A bound that is NaN comes from the points of the given series.
        Friend Sub Bounds(series As List(Of Series), valueOf As Func(Of DataPoint, Double), ByRef low As Double, ByRef high As Double)
            ' An automatic bound here is the exact lowest or highest point value, while the
            ' library rounds automatic bounds out to its axis interval.
            low = min
            high = max
            If Double.IsNaN(low) OrElse Double.IsNaN(high) Then
                Dim pointLow As Double = Double.MaxValue
                Dim pointHigh As Double = Double.MinValue
                For Each s As Series In series
                    For Each p As DataPoint In s.Points
                        pointLow = Math.Min(pointLow, valueOf(p))
                        pointHigh = Math.Max(pointHigh, valueOf(p))
                    Next
                Next
                If Double.IsNaN(low) Then low = If(pointLow = Double.MaxValue, 0, pointLow)
                If Double.IsNaN(high) Then high = If(pointHigh = Double.MinValue, 1, pointHigh)
            End If
            If high <= low Then high = low + 1
        End Sub
    End Class

    Public Class Series
        Private ReadOnly owner As Chart
        Private isEnabled As Boolean = True
        Public ReadOnly Property Name As String
        Public ReadOnly Property Points As New DataPointCollection(Me)
        Public Property ChartType As SeriesChartType
        Public Property BorderWidth As Integer = 1
        Public Property Color As Color
        Public Property YAxisType As AxisType

        Friend Sub New(chart As Chart, seriesName As String)
            owner = chart
            Name = seriesName
        End Sub

        Public Property Enabled As Boolean
            Get
                Return isEnabled
            End Get
            Set(value As Boolean)
                isEnabled = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            owner.Changed()
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits List(Of DataPoint)
        Private ReadOnly owner As Series

        Friend Sub New(series As Series)
            owner = series
        End Sub

        ''' <summary>
        ''' AddXY returns nothing here, while the library's returns the index of the added point.
        ''' </summary>
        Public Sub AddXY(x As Double, y As Double)
            Add(New DataPoint(owner, x, y))
            owner.Changed()
        End Sub

        Public Shadows Sub Clear()
            MyBase.Clear()
            owner.Changed()
        End Sub
    End Class

    Public Class DataPoint
        Private ReadOnly owner As Series
        Public ReadOnly Property XValue As Double
        Public ReadOnly Property YValues As Double()

        Friend Sub New(series As Series, x As Double, y As Double)
            owner = series
            XValue = x
            YValues = New Double() {y}
        End Sub

        Public Sub SetValueY(y As Double)
            YValues(0) = y
            owner.Changed()
        End Sub
    End Class

End Namespace
