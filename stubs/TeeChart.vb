' Stand-in for the TeeChart ActiveX chart, which can't be had here: a plain control that keeps each
' series' points and draws them as lines with the header, the axis captions and a legend. Only the
' members Pulltest calls.
Imports System.Collections.Generic
Imports System.Drawing.Imaging

Namespace TeeChart

    Public Enum ESeriesClass
        scLine = 0
    End Enum

    Public Enum EVerticalAxis
        aLeftAxis = 0
        aRightAxis = 1
    End Enum

    Public Class Series
        Friend ReadOnly Chart As Control
        Friend ReadOnly X As New List(Of Double)
        Friend ReadOnly Y As New List(Of Double)
        Public Title As String
        Public ShowInLegend As Boolean = True
        Public VerticalAxis As EVerticalAxis = EVerticalAxis.aLeftAxis

        Friend Sub New(ByVal chart As Control)
            Me.Chart = chart
        End Sub

        ''' <summary>
        ''' AXLabel and Value are ignored in this stub, so points get no label text and no colour of
        ''' their own, unlike TeeChart, which keeps the label with the point and uses Value as the
        ''' point colour.
        ''' </summary>
        Public Function AddXY(ByVal AX As Double, ByVal AY As Double, ByVal AXLabel As String, ByVal Value As Integer) As Integer
            X.Add(AX)
            Y.Add(AY)
            Chart.Invalidate()
            Return X.Count - 1
        End Function

        Public Sub Clear()
            X.Clear()
            Y.Clear()
            Chart.Invalidate()
        End Sub
    End Class

    Public Class AxisTitle
        Public Caption As String = ""
    End Class

    ''' <summary>
    ''' An automatic axis spans the finite values of the series on it; SetMinMax and Scroll fix its range.
    ''' </summary>
    Public Class Axis
        Private ReadOnly chart As AxTeeChart.AxTChart
        Private ReadOnly values As Func(Of Series, List(Of Double))
        Private ReadOnly side As Func(Of Series, Boolean)
        Private fixedMin, fixedMax As Double
        Private automatic As Boolean = True
        Public ReadOnly Title As New AxisTitle
        Public Increment As Double

        Friend Sub New(ByVal chart As AxTeeChart.AxTChart, ByVal values As Func(Of Series, List(Of Double)), ByVal side As Func(Of Series, Boolean))
            Me.chart = chart
            Me.values = values
            Me.side = side
        End Sub

        Private Function Data() As IEnumerable(Of Double)
            Return chart.AllSeries.Where(side).SelectMany(values).Where(AddressOf AxTeeChart.AxTChart.Finite)
        End Function

        Public ReadOnly Property Minimum() As Double
            Get
                Return If(automatic, If(Data().Any(), Data().Min(), 0), fixedMin)
            End Get
        End Property

        Public ReadOnly Property Maximum() As Double
            Get
                Return If(automatic, If(Data().Any(), Data().Max(), 0), fixedMax)
            End Get
        End Property

        Public Sub SetMinMax(ByVal AMin As Double, ByVal AMax As Double)
            fixedMin = AMin
            fixedMax = AMax
            automatic = False
            chart.Invalidate()
        End Sub

        ''' <summary>
        ''' CheckLimits is ignored here, so the axis always shifts by the full Offset, unlike
        ''' TeeChart, where True keeps the scroll within the limits of the series' data.
        ''' </summary>
        Public Sub Scroll(ByVal Offset As Double, ByVal CheckLimits As Boolean)
            SetMinMax(Minimum + Offset, Maximum + Offset)
        End Sub
    End Class

    Public Class Axes
        Public ReadOnly Left, Right, Bottom As Axis

        Friend Sub New(ByVal chart As AxTeeChart.AxTChart)
            Left = New Axis(chart, Function(s) s.Y, Function(s) s.VerticalAxis = EVerticalAxis.aLeftAxis)
            Right = New Axis(chart, Function(s) s.Y, Function(s) s.VerticalAxis = EVerticalAxis.aRightAxis)
            Bottom = New Axis(chart, Function(s) s.X, Function(s) True)
        End Sub
    End Class

    Public Class Header
        Public ReadOnly Text As New List(Of String)
    End Class

    ''' <summary>
    ''' This chart has no mouse zoom, so there is never a zoom to undo.
    ''' </summary>
    Public Class Zoom
        Public Sub Undo()
        End Sub
    End Class

    Public Class Export
        Private ReadOnly chart As AxTeeChart.AxTChart

        Friend Sub New(ByVal chart As AxTeeChart.AxTChart)
            Me.chart = chart
        End Sub

        Public Sub CopyToClipboardBitmap()
            Clipboard.SetImage(chart.Picture())
        End Sub

        Public Sub SaveToJPEGFile(ByVal FileName As String)
            Using file As New IO.FileStream(FileName, IO.FileMode.Create)
                chart.Picture().Save(file, ImageFormat.Jpeg)
            End Using
        End Sub
    End Class

End Namespace

Namespace AxTeeChart

    Public Class AxTChart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.Red, Color.Blue, Color.Green, Color.Orange, Color.Purple, Color.Brown, Color.Teal, Color.Magenta, Color.Olive, Color.Navy}
        Friend ReadOnly AllSeries As New List(Of TeeChart.Series)
        Public ReadOnly Axis As TeeChart.Axes
        Public ReadOnly Header As New TeeChart.Header
        Public ReadOnly Zoom As New TeeChart.Zoom
        Public ReadOnly Export As TeeChart.Export
        ''' <summary>
        ''' OcxState is only stored in this stub, so chart settings saved by the designer are never
        ''' applied, unlike an ActiveX host, which restores the control's persisted properties from
        ''' this state.
        ''' </summary>
        Public OcxState As AxHost.State

        Public Sub New()
            Axis = New TeeChart.Axes(Me)
            Export = New TeeChart.Export(Me)
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Series(ByVal SeriesIndex As Integer) As TeeChart.Series
            Get
                Return AllSeries(SeriesIndex)
            End Get
        End Property

        Public Function AddSeries(ByVal SeriesClass As TeeChart.ESeriesClass) As Integer
            AllSeries.Add(New TeeChart.Series(Me))
            Return AllSeries.Count - 1
        End Function

        Friend Function Picture() As Bitmap
            Dim bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(BackColor)
                Draw(g)
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Draw(e.Graphics)
        End Sub

        Private Sub Draw(ByVal g As Graphics)
            Dim plot As New Rectangle(60, 44, Width - 270, Height - 84)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            g.DrawString(String.Join(" ", Header.Text), Font, Brushes.Black, plot.Left + plot.Width \ 2 - 60, 4)
            g.DrawRectangle(Pens.Black, plot)
            g.DrawString(Axis.Bottom.Title.Caption, Font, Brushes.Black, plot.Left + plot.Width \ 2 - 40, plot.Bottom + 20)
            g.DrawString(Axis.Left.Title.Caption, Font, Brushes.Black, 2, plot.Top - 18)
            g.DrawString(Axis.Right.Title.Caption, Font, Brushes.Black, plot.Right - 60, plot.Top - 18)
            DrawScale(g, Axis.Bottom, plot.Left, plot.Bottom + 4, plot.Width, True)
            DrawScale(g, Axis.Left, 2, plot.Bottom - 6, plot.Height, False)
            If AllSeries.Exists(Function(s) s.VerticalAxis = TeeChart.EVerticalAxis.aRightAxis) Then DrawScale(g, Axis.Right, plot.Right + 4, plot.Bottom - 6, plot.Height, False)
            Dim legendY As Integer = plot.Top
            For i As Integer = 0 To AllSeries.Count - 1
                Dim s As TeeChart.Series = AllSeries(i)
                Dim pen As New Pen(Palette(i Mod Palette.Length), 2)
                Dim v As TeeChart.Axis = If(s.VerticalAxis = TeeChart.EVerticalAxis.aRightAxis, Axis.Right, Axis.Left)
                Dim pts As New List(Of PointF)
                For k As Integer = 0 To s.X.Count - 1
                    If Finite(s.X(k)) AndAlso Finite(s.Y(k)) Then pts.Add(New PointF(ToPixel(s.X(k), Axis.Bottom, plot.Left, plot.Width), ToPixel(s.Y(k), v, plot.Bottom, -plot.Height)))
                Next
                g.SetClip(plot)
                If pts.Count > 1 Then g.DrawLines(pen, pts.ToArray())
                g.ResetClip()
                If s.ShowInLegend Then
                    g.DrawLine(pen, plot.Right + 66, legendY + 7, plot.Right + 80, legendY + 7)
                    g.DrawString(s.Title, Font, Brushes.Black, plot.Right + 82, legendY)
                    legendY += 16
                End If
            Next
        End Sub

        Friend Shared Function Finite(ByVal value As Double) As Boolean
            Return Not Double.IsNaN(value) AndAlso Not Double.IsInfinity(value)
        End Function

        Private Shared Function ToPixel(ByVal value As Double, ByVal a As TeeChart.Axis, ByVal start As Integer, ByVal length As Integer) As Single
            Dim span As Double = If(a.Maximum > a.Minimum, a.Maximum - a.Minimum, 1)
            Return CSng(start + (value - a.Minimum) / span * length)
        End Function

        ''' <summary>
        ''' Labels an axis at its minimum and maximum, and at each Increment between them.
        ''' </summary>
        Private Sub DrawScale(ByVal g As Graphics, ByVal a As TeeChart.Axis, ByVal x As Integer, ByVal y As Integer, ByVal length As Integer, ByVal horizontal As Boolean)
            Dim stepValue As Double = If(a.Increment > 0 AndAlso (a.Maximum - a.Minimum) / a.Increment <= 20, a.Increment, (a.Maximum - a.Minimum) / 5)
            Dim v As Double = a.Minimum
            Do
                Dim at As Single = ToPixel(v, a, 0, length)
                If horizontal Then g.DrawString(Format(v, "0.##"), Font, Brushes.Black, x + at - 8, y) Else g.DrawString(Format(v, "0.##"), Font, Brushes.Black, x, y - at)
                If stepValue <= 0 OrElse v >= a.Maximum Then Exit Do
                v = Math.Min(v + stepValue, a.Maximum)
            Loop
        End Sub
    End Class

End Namespace
