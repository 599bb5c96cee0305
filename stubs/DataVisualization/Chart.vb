' Stand-in for the Chart control of System.Windows.Forms.DataVisualization. Mono ships that
' assembly only as an empty shell (adding a chart area throws NotImplementedException), and no
' package registry serves a working build for this framework. This is a plain renderer with only
' the members Emviewer uses: chart areas with four axes, series of points drawn as lines, steps,
' columns or areas, and a legend.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Linq
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        FastPoint = 1
        Bubble = 2
        Line = 3
        Spline = 4
        StepLine = 5
        FastLine = 6
        Bar = 7
        StackedBar = 8
        StackedBar100 = 9
        Column = 10
        StackedColumn = 11
        StackedColumn100 = 12
        Area = 13
    End Enum

    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
    End Enum

    Public Enum AxisType
        Primary = 0
        Secondary = 1
    End Enum

    Public Enum AxisEnabled
        Auto = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum Docking
        Top = 0
        Right = 1
        Bottom = 2
        Left = 3
    End Enum

    ''' <summary>A collection whose items can also be found by name; a change redraws the chart.</summary>
    Public Class NamedCollection(Of T As ChartElement)
        Inherits Collection(Of T)

        Friend Owner As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("Kein Element mit dem Namen " & name)
            End Get
        End Property

        ''' <summary>
        ''' Names are not checked here, so duplicates are accepted and the name indexer returns the
        ''' first match; the library's named collections reject a duplicate name with
        ''' ArgumentException.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = Owner
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public MustInherit Class ChartElement
        Friend Owner As Chart
        Public Property Name As String = ""

        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.LightGray
    End Class

    Public Class Axis
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double = 0
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property MajorGrid As New Grid()
    End Class

    Public Class ChartArea
        Inherits ChartElement

        Public Property AxisX As New Axis()
        Public Property AxisX2 As New Axis()
        Public Property AxisY As New Axis()
        Public Property AxisY2 As New Axis()
    End Class

    Public Class Legend
        Inherits ChartElement

        Public Property Docking As Docking = Docking.Right
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()

        Public Sub New(x As Double, y As Double)
            XValue = x
            YValues = New Double() {y}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Series As Series

        ''' <summary>A date becomes its OLE automation value, text the point's position.</summary>
        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Dim x As Double
            If TypeOf xValue Is Date Then
                x = CDate(xValue).ToOADate()
            ElseIf IsNumeric(xValue) Then
                x = CDbl(xValue)
            Else
                x = Count + 1
            End If
            Add(New DataPoint(x, CDbl(yValue)))
            Return Count - 1
        End Function

        Public Function AddY(yValue As Object) As Integer
            Return AddXY(Count + 1, yValue)
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If Series IsNot Nothing Then Series.PointsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Series IsNot Nothing Then Series.PointsChanged()
        End Sub
    End Class

    Public Class Series
        Inherits ChartElement

        Private _color As Color = Color.Empty
        Private _enabled As Boolean = True
        Private _chartType As SeriesChartType = SeriesChartType.Column

        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property YAxisType As AxisType = AxisType.Primary
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property IsVisibleInLegend As Boolean = True
        Public Property BorderWidth As Integer = 1
        Public ReadOnly Property Points As New DataPointCollection()

        Public Sub New()
            Points.Series = Me
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub

        Friend Sub PointsChanged()
            Changed()
        End Sub

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Changed()
            End Set
        End Property

        Public Property ChartType As SeriesChartType
            Get
                Return _chartType
            End Get
            Set(value As SeriesChartType)
                _chartType = value
                Changed()
            End Set
        End Property
    End Class

    Public Class Chart
        Inherits Control

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.ForestGreen, Color.Firebrick, Color.MediumPurple,
            Color.SaddleBrown, Color.HotPink, Color.Gray, Color.Olive, Color.DarkCyan, Color.Navy, Color.Goldenrod, Color.Teal, Color.Crimson, Color.Indigo}

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)()
        Public ReadOnly Property Series As New NamedCollection(Of Series)()
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)()

        Public Sub New()
            ChartAreas.Owner = Me
            Series.Owner = Me
            Legends.Owner = Me
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Function SeriesColor(s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Return Palette(Math.Max(Series.IndexOf(s), 0) Mod Palette.Length)
        End Function

        ''' <summary>The range an axis shows: its own Minimum/Maximum, else the data's, with zero included.</summary>
        Private Shared Function Range(axis As Axis, values As List(Of Double), includeZero As Boolean) As Double()
            Dim lo As Double = If(values.Count = 0, 0, values.Min())
            Dim hi As Double = If(values.Count = 0, 1, values.Max())
            If includeZero Then lo = Math.Min(lo, 0) : hi = Math.Max(hi, 0)
            If Not Double.IsNaN(axis.Minimum) Then lo = axis.Minimum
            If Not Double.IsNaN(axis.Maximum) Then hi = axis.Maximum
            If hi <= lo Then hi = lo + 1
            Return New Double() {lo, hi}
        End Function

        Private Shared Function Steps(lo As Double, hi As Double, interval As Double) As List(Of Double)
            Dim result As New List(Of Double)
            If interval <= 0 Then
                Dim raw As Double = (hi - lo) / 5
                Dim magnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
                interval = magnitude * If(raw / magnitude > 5, 10, If(raw / magnitude > 2, 5, If(raw / magnitude > 1, 2, 1)))
            End If
            Dim v As Double = Math.Ceiling(lo / interval) * interval
            While v <= hi + interval / 1000 And result.Count < 200
                result.Add(v)
                v += interval
            End While
            Return result
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Exit Sub
            Dim g As Graphics = e.Graphics
            ' Only the first chart area is drawn, and every enabled series lands in it whatever
            ' its ChartArea name says; the library draws each area and places series by that name.
            Dim area As ChartArea = ChartAreas(0)
            Dim visible As List(Of Series) = Series.Where(Function(s) s.Enabled).ToList()

            Dim legendHeight As Integer = If(Legends.Count > 0, 20 * CInt(Math.Ceiling(visible.Where(Function(s) s.IsVisibleInLegend).Count() / 4.0)), 0)
            Dim plot As New Rectangle(60, 10, Math.Max(Width - 120, 10), Math.Max(Height - 40 - legendHeight, 10))

            Dim xs As New List(Of Double), y1 As New List(Of Double), y2 As New List(Of Double)
            For Each s As Series In visible
                For Each p As DataPoint In s.Points
                    xs.Add(p.XValue)
                    If s.YAxisType = AxisType.Secondary Then y2.Add(p.YValues(0)) Else y1.Add(p.YValues(0))
                Next
            Next
            Dim rx As Double() = Range(area.AxisX, xs, False)
            Dim ry As Double() = Range(area.AxisY, y1, True)
            Dim ry2 As Double() = Range(area.AxisY2, y2, True)

            Dim toX = Function(v As Double) CSng(plot.Left + (v - rx(0)) / (rx(1) - rx(0)) * plot.Width)
            Dim toY = Function(v As Double, r As Double()) CSng(plot.Bottom - (v - r(0)) / (r(1) - r(0)) * plot.Height)

            Using gridPen As New Pen(area.AxisY.MajorGrid.LineColor), textBrush As New SolidBrush(ForeColor)
                For Each v As Double In Steps(ry(0), ry(1), area.AxisY.Interval)
                    If area.AxisY.MajorGrid.Enabled Then g.DrawLine(gridPen, plot.Left, toY(v, ry), plot.Right, toY(v, ry))
                    g.DrawString(v.ToString("0.##"), Font, textBrush, 2, toY(v, ry) - 7)
                Next
                ' AxisX2 is never drawn. Auto shows the secondary Y labels even when no series
                ' uses that axis, whereas the library shows an Auto axis only when a series is
                ' bound to it.
                If area.AxisY2.Enabled <> AxisEnabled.False Then
                    For Each v As Double In Steps(ry2(0), ry2(1), area.AxisY2.Interval)
                        g.DrawString(v.ToString("0.##"), Font, textBrush, plot.Right + 4, toY(v, ry2) - 7)
                    Next
                End If
                For Each v As Double In Steps(rx(0), rx(1), area.AxisX.Interval)
                    If area.AxisX.MajorGrid.Enabled Then g.DrawLine(gridPen, toX(v), plot.Top, toX(v), plot.Bottom)
                    g.DrawString(v.ToString("0.##"), Font, textBrush, toX(v) - 8, plot.Bottom + 3)
                Next
                g.DrawRectangle(Pens.Black, plot)
            End Using

            Dim columns As List(Of Series) = visible.Where(Function(s) s.ChartType >= SeriesChartType.Bar And s.ChartType <= SeriesChartType.StackedColumn100).ToList()
            Dim slot As Single = CSng(plot.Width / Math.Max(rx(1) - rx(0) + 1, 1))
            g.SetClip(plot)
            For Each s As Series In visible
                Dim r As Double() = If(s.YAxisType = AxisType.Secondary, ry2, ry)
                Dim pts As PointF() = s.Points.Select(Function(p) New PointF(toX(p.XValue), toY(p.YValues(0), r))).ToArray()
                If pts.Length = 0 Then Continue For
                Using pen As New Pen(SeriesColor(s), Math.Max(s.BorderWidth, 1)), brush As New SolidBrush(SeriesColor(s))
                    Select Case s.ChartType
                        ' Bar and the stacked types are all drawn as upright columns side by side;
                        ' the library draws Bar horizontally and stacks the stacked types.
                        Case SeriesChartType.Bar To SeriesChartType.StackedColumn100
                            Dim width As Single = Math.Max(slot * 0.8F / Math.Max(columns.Count, 1), 1)
                            Dim offset As Single = -slot * 0.4F + columns.IndexOf(s) * width
                            For Each p As PointF In pts
                                Dim zero As Single = toY(Math.Max(r(0), Math.Min(0, r(1))), r)
                                g.FillRectangle(brush, p.X + offset, Math.Min(p.Y, zero), width, Math.Abs(zero - p.Y))
                            Next
                        Case SeriesChartType.Area
                            Dim zero As Single = toY(Math.Max(r(0), Math.Min(0, r(1))), r)
                            Dim polygon As New List(Of PointF)(pts)
                            polygon.Add(New PointF(pts.Last().X, zero))
                            polygon.Add(New PointF(pts.First().X, zero))
                            Using fill As New SolidBrush(Color.FromArgb(128, SeriesColor(s)))
                                g.FillPolygon(fill, polygon.ToArray())
                            End Using
                        Case SeriesChartType.StepLine
                            For i As Integer = 1 To pts.Length - 1
                                g.DrawLine(pen, pts(i - 1).X, pts(i - 1).Y, pts(i).X, pts(i - 1).Y)
                                g.DrawLine(pen, pts(i).X, pts(i - 1).Y, pts(i).X, pts(i).Y)
                            Next
                        ' Bubble points get the same fixed square as Point, with no size taken
                        ' from a second Y value as the library does.
                        Case SeriesChartType.Point, SeriesChartType.FastPoint, SeriesChartType.Bubble
                            For Each p As PointF In pts
                                g.FillRectangle(brush, p.X - 2, p.Y - 2, 4, 4)
                            Next
                        ' Spline falls through to here and is drawn with straight segments, unlike
                        ' the library's curve.
                        Case Else
                            If pts.Length > 1 Then g.DrawLines(pen, pts) Else g.FillRectangle(brush, pts(0).X - 2, pts(0).Y - 2, 4, 4)
                    End Select
                    ' Every marker style, Circle included, is drawn as a square.
                    If s.MarkerStyle <> MarkerStyle.None Then
                        For Each p As PointF In pts
                            g.FillRectangle(brush, p.X - 3, p.Y - 3, 6, 6)
                        Next
                    End If
                End Using
            Next
            g.ResetClip()

            ' The legend always sits in rows of four below the plot, ignoring Docking and each
            ' series' Legend name; the library places it by Docking.
            If Legends.Count > 0 Then
                Dim n As Integer = 0
                Using textBrush As New SolidBrush(ForeColor)
                    For Each s As Series In visible.Where(Function(x) x.IsVisibleInLegend)
                        Dim x As Single = 10 + (n Mod 4) * CSng((Width - 20) / 4)
                        Dim y As Single = Height - legendHeight + (n \ 4) * 20
                        Using brush As New SolidBrush(SeriesColor(s))
                            g.FillRectangle(brush, x, y + 3, 10, 10)
                        End Using
                        g.DrawString(If(s.LegendText <> "", s.LegendText, s.Name), Font, textBrush, x + 14, y + 1)
                        n += 1
                    Next
                End Using
            End If
        End Sub
    End Class

End Namespace
