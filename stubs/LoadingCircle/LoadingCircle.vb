' Stand-in for the MRG.Controls.UI LoadingCircle control, which no package registry serves.
' It has only the members the forms' designers and code use: while Active, NumberSpoke spokes
' between InnerCircleRadius and OuterCircleRadius turn one step every RotationSpeed milliseconds.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace MRG.Controls.UI

    Public Class LoadingCircle
        Inherits Control

        Public Enum StylePresets
            MacOSX
            Firefox
            IE7
            Custom
        End Enum

        Private ReadOnly _timer As New Timer()
        Private _position As Integer
        Private _active As Boolean

        Public Property Color As Color = Color.DarkGray
        Public Property InnerCircleRadius As Integer = 5
        Public Property OuterCircleRadius As Integer = 11
        Public Property NumberSpoke As Integer = 12
        Public Property SpokeThickness As Integer = 2
        ''' <summary>
        ''' Setting StylePreset changes nothing in this stub, whereas the MRG LoadingCircle applies
        ''' that preset's spoke count, spoke thickness and radii when it is set.
        ''' </summary>
        Public Property StylePreset As StylePresets = StylePresets.MacOSX

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            _timer.Interval = 100
            AddHandler _timer.Tick, AddressOf OnTick
        End Sub

        Public Property RotationSpeed As Integer
            Get
                Return _timer.Interval
            End Get
            Set(value As Integer)
                If value > 0 Then _timer.Interval = value
            End Set
        End Property

        Public Property Active As Boolean
            Get
                Return _active
            End Get
            Set(value As Boolean)
                _active = value
                _timer.Enabled = value
                Invalidate()
            End Set
        End Property

        Private Sub OnTick(sender As Object, e As EventArgs)
            _position = (_position + 1) Mod Math.Max(NumberSpoke, 1)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If NumberSpoke < 1 Then Exit Sub
            Dim center As New PointF(Width / 2.0F, Height / 2.0F)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For i As Integer = 0 To NumberSpoke - 1
                ' The spoke at the current position is drawn fullest, the ones behind it fade out.
                Dim age As Integer = (_position - i + NumberSpoke) Mod NumberSpoke
                Dim alpha As Integer = If(_active, 255 - age * 200 \ NumberSpoke, 60)
                Dim angle As Double = 2 * Math.PI * i / NumberSpoke
                Dim inner As New PointF(center.X + CSng(Math.Cos(angle) * InnerCircleRadius), center.Y + CSng(Math.Sin(angle) * InnerCircleRadius))
                Dim outer As New PointF(center.X + CSng(Math.Cos(angle) * OuterCircleRadius), center.Y + CSng(Math.Sin(angle) * OuterCircleRadius))
                Using pen As New Pen(Color.FromArgb(alpha, Color), SpokeThickness)
                    pen.StartCap = LineCap.Round
                    pen.EndCap = LineCap.Round
                    e.Graphics.DrawLine(pen, inner, outer)
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
