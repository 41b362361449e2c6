' Stand-in for the .NET Framework charting assembly (System.Windows.Forms.DataVisualization), whose
' Mono build is an unimplemented shell. It holds only the members that DalveLin uses and draws, in
' each chart area, the grid, the axis labels and every series as a line, with a legend beside it.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        Solid
        Dot
    End Enum

    Public Enum SeriesChartType
        FastLine
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Owner As Chart

        Friend Sub Repaint()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element is named """ & name & """.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner)
        End Sub

        Public Overloads Function Add(ByVal name As String) As Series
            Dim newSeries As New Series With {.Name = name}
            Add(newSeries)
            Return newSeries
        End Function
    End Class

    Public Class ElementPosition
        Public Property X As Single = 0
        Public Property Y As Single = 0
        ''' <summary>
        ''' Without a position set, this stub lays each area over the whole control, from 0 to 100
        ''' percent. The library positions areas automatically instead.
        ''' </summary>
        Public Property Width As Single = 100
        Public Property Height As Single = 100
    End Class

    Public Class LabelStyle
        Public Property Interval As Double
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class Area3DStyle
        Public Property IsRightAngleAxes As Boolean = True
    End Class

    ''' <summary>
    ''' Minimum and Maximum are NaN until a caller sets them; the range then runs from 0 up to the
    ''' largest value rounded up to the interval.
    ''' </summary>
    Public Class Axis
        Private ReadOnly area As ChartArea
        Private axisMinimum As Double = Double.NaN
        Private axisMaximum As Double = Double.NaN

        Public Property Interval As Double
        Public Property LineWidth As Integer = 1
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid

        Friend Sub New(ByVal area As ChartArea)
            Me.area = area
        End Sub

        Public Property Minimum As Double
            Get
                Return axisMinimum
            End Get
            Set(ByVal value As Double)
                axisMinimum = value
                area.Repaint()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return axisMaximum
            End Get
            Set(ByVal value As Double)
                axisMaximum = value
                area.Repaint()
            End Set
        End Property

        Friend Sub GetRange(ByVal values As IEnumerable(Of Double), ByRef low As Double, ByRef high As Double)
            low = If(Double.IsNaN(axisMinimum), 0, axisMinimum)
            high = axisMaximum
            If Double.IsNaN(high) Then
                high = low
                For Each value As Double In values
                    high = Math.Max(high, value)
                Next
                If Interval > 0 Then high = Math.Ceiling(high / Interval) * Interval
            End If
            If high <= low Then high = low + If(Interval > 0, Interval, 1)
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public ReadOnly Property Position As New ElementPosition
        Public ReadOnly Property Area3DStyle As New Area3DStyle
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis

        Public Sub New()
            AxisX = New Axis(Me)
            AxisY = New Axis(Me)
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly owner As Series

        Friend Sub New(ByVal owner As Series)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Replaces the points by one a pair of values, up to the shorter of the two lists.
        ''' </summary>
        Public Sub DataBindXY(ByVal xValues As IEnumerable, ByVal yValues As IEnumerable)
            Dim xs As IEnumerator = xValues.GetEnumerator()
            Dim ys As IEnumerator = yValues.GetEnumerator()

            Clear()
            While xs.MoveNext() AndAlso ys.MoveNext()
                Add(New DataPoint With {.XValue = Convert.ToDouble(xs.Current), .YValues = {Convert.ToDouble(ys.Current)}})
            End While
            owner.Repaint()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement

        ''' <summary>
        ''' The name of the area that shows the series; empty means the first.
        ''' </summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType
        Public Property BorderWidth As Integer = 1
        ''' <summary>
        ''' A series whose colour is not set is drawn black here. The library draws such a series in
        ''' the next colour of its palette.
        ''' </summary>
        Public Property Color As Color = Color.Black
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const labelWidth As Integer = 45
        Private Const labelHeight As Integer = 20

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            For Each area As ChartArea In ChartAreas
                Dim box As New RectangleF(Width * area.Position.X / 100, Height * area.Position.Y / 100, Width * area.Position.Width / 100, Height * area.Position.Height / 100)
                Dim shown As New List(Of Charting.Series)
                For Each line As Charting.Series In Series
                    If line.ChartArea = area.Name OrElse (line.ChartArea = "" AndAlso area Is ChartAreas(0)) Then shown.Add(line)
                Next

                DrawArea(e.Graphics, area, box, shown)

                If Legends.Count > 0 Then
                    Dim top As Single = box.Top + 10
                    For Each line As Charting.Series In shown
                        Using pen As New Pen(line.Color, line.BorderWidth), brush As New SolidBrush(line.Color)
                            e.Graphics.DrawLine(pen, box.Right + 10, top + 7, box.Right + 30, top + 7)
                            e.Graphics.DrawString(line.Name, Font, brush, box.Right + 35, top)
                        End Using
                        top += labelHeight
                    Next
                End If
            Next
        End Sub

        Private Sub DrawArea(ByVal g As Graphics, ByVal area As ChartArea, ByVal box As RectangleF, ByVal shown As List(Of Charting.Series))
            Dim plot As New RectangleF(box.Left + labelWidth, box.Top + 10, box.Width - labelWidth - 10, box.Height - labelHeight - 10)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Exit Sub

            Dim xs As New List(Of Double)
            Dim ys As New List(Of Double)
            For Each line As Charting.Series In shown
                For Each point As DataPoint In line.Points
                    xs.Add(point.XValue)
                    ys.Add(point.YValues(0))
                Next
            Next

            Dim xLow, xHigh, yLow, yHigh As Double
            area.AxisX.GetRange(xs, xLow, xHigh)
            area.AxisY.GetRange(ys, yLow, yHigh)

            Dim toX = Function(value As Double) CSng(plot.Left + (value - xLow) / (xHigh - xLow) * plot.Width)
            Dim toY = Function(value As Double) CSng(plot.Bottom - (value - yLow) / (yHigh - yLow) * plot.Height)

            ' Grid lines every Interval, labels every LabelStyle.Interval.
            Using black As New SolidBrush(ForeColor)
                For Each value As Double In Steps(xLow, xHigh, area.AxisX.Interval)
                    DrawGridLine(g, area.AxisX.MajorGrid, toX(value), plot.Top, toX(value), plot.Bottom)
                Next
                For Each value As Double In Steps(xLow, xHigh, LabelInterval(area.AxisX))
                    Dim text As String = value.ToString()
                    Dim size As SizeF = g.MeasureString(text, Font)
                    g.DrawString(text, Font, black, toX(value) - size.Width / 2, plot.Bottom + 3)
                Next
                For Each value As Double In Steps(yLow, yHigh, area.AxisY.Interval)
                    DrawGridLine(g, area.AxisY.MajorGrid, plot.Left, toY(value), plot.Right, toY(value))
                Next
                For Each value As Double In Steps(yLow, yHigh, LabelInterval(area.AxisY))
                    Dim text As String = value.ToString()
                    Dim size As SizeF = g.MeasureString(text, Font)
                    g.DrawString(text, Font, black, plot.Left - size.Width - 3, toY(value) - size.Height / 2)
                Next
            End Using

            Using pen As New Pen(ForeColor, area.AxisX.LineWidth)
                g.DrawLine(pen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            End Using
            Using pen As New Pen(ForeColor, area.AxisY.LineWidth)
                g.DrawLine(pen, plot.Left, plot.Top, plot.Left, plot.Bottom)
            End Using

            g.SetClip(plot)
            For Each line As Charting.Series In shown
                If line.Points.Count >= 2 Then
                    Dim points(line.Points.Count - 1) As PointF
                    For i As Integer = 0 To line.Points.Count - 1
                        points(i) = New PointF(toX(line.Points(i).XValue), toY(line.Points(i).YValues(0)))
                    Next
                    Using pen As New Pen(line.Color, line.BorderWidth)
                        g.DrawLines(pen, points)
                    End Using
                End If
            Next
            g.ResetClip()
        End Sub

        Private Shared Function LabelInterval(ByVal axis As Axis) As Double
            Return If(axis.LabelStyle.Interval > 0, axis.LabelStyle.Interval, axis.Interval)
        End Function

        ''' <summary>
        ''' The multiples of interval from low to high; none without an interval or past 1000 of them.
        ''' </summary>
        Private Shared Iterator Function Steps(ByVal low As Double, ByVal high As Double, ByVal interval As Double) As IEnumerable(Of Double)
            ' An interval of 0 draws no grid lines or labels in this stub. The library treats 0 as
            ' automatic and chooses an interval itself.
            If interval <= 0 OrElse (high - low) / interval > 1000 Then Return
            Dim value As Double = Math.Ceiling(low / interval) * interval
            While value <= high + interval / 1000
                Yield value
                value += interval
            End While
        End Function

        Private Shared Sub DrawGridLine(ByVal g As Graphics, ByVal grid As Grid, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            Using pen As New Pen(grid.LineColor)
                If grid.LineDashStyle = ChartDashStyle.Dot Then pen.DashStyle = Drawing2D.DashStyle.Dot
                g.DrawLine(pen, x1, y1, x2, y2)
            End Using
        End Sub

    End Class

End Namespace
