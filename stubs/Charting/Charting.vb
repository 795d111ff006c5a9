' A small stand-in for System.Windows.Forms.DataVisualization.Charting, written because Mono's copy
' of that library is unimplemented (it throws NotImplementedException as soon as a chart area or a
' series is added). It draws line charts with the members this program uses, and nothing more.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only Line is defined, and DrawSeries draws every series as a line whatever its ChartType
    ''' says, while the real enum offers many chart types that are each drawn their own way.
    ''' </summary>
    Public Enum SeriesChartType
        Line = 3
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Enum MarkerStyle
        None = 0
        Square
        Circle
        Diamond
        Triangle
        Cross
        Star4
        Star5
        Star6
        Star10
    End Enum

    ''' <summary>
    ''' This class carries no members and this stub never creates it, while the real event arguments
    ''' expose the value, the format and the formatted text of each number the chart prints.
    ''' </summary>
    Public Class FormatNumberEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The chart control. Everything belongs to the first chart area.</summary>
    Public Class Chart
        Inherits Control

        ''' <summary>
        ''' Series whose Color is Empty take these colours in turn by index, and they differ from
        ''' the real Chart's default palette, so default line colours will not match.
        ''' </summary>
        Private Shared ReadOnly Palette() As Color = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen,
            Color.Firebrick, Color.MediumPurple, Color.Sienna, Color.DeepPink, Color.Gray, Color.Olive, Color.DarkCyan}

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Annotations As AnnotationCollection
        ''' <summary>
        ''' This event is never raised in this stub, so handlers cannot change label text, while the
        ''' real Chart raises FormatNumber as it formats axis labels and other numbers.
        ''' </summary>
        Public Event FormatNumber(sender As Object, e As FormatNumberEventArgs)

        Public Sub New()
            ChartAreas = New ChartAreaCollection(Me)
            Series = New SeriesCollection(Me)
            Annotations = New AnnotationCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Try
                ' Only the first chart area is drawn, and every series lands in it, while the real
                ' Chart lays out and draws each area in the collection.
                If ChartAreas.Count > 0 Then DrawArea(e.Graphics, ChartAreas(0))
            Catch ex As Exception
                ' A chart must never take the program down while painting.
            End Try
        End Sub

        Private Sub DrawArea(g As Graphics, area As ChartArea)
            Dim ax = area.AxisX, ay = area.AxisY
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Data extent of all series, in axis units (log10 on a logarithmic axis).
            Dim xLo = Double.PositiveInfinity, xHi = Double.NegativeInfinity
            Dim yLo = Double.PositiveInfinity, yHi = Double.NegativeInfinity
            For Each s In Series
                Dim pts = s.Points
                For i = 0 To pts.Count - 1
                    Dim tx = ax.ToAxis(pts.Xs(i)), ty = ay.ToAxis(pts.Ys(i))
                    If IsFinite(tx) AndAlso IsFinite(ty) Then
                        xLo = Math.Min(xLo, tx) : xHi = Math.Max(xHi, tx)
                        yLo = Math.Min(yLo, ty) : yHi = Math.Max(yHi, ty)
                    End If
                Next
            Next
            Dim okX = ax.SetRange(xLo, xHi), okY = ay.SetRange(yLo, yHi)
            Dim xt = If(okX, ax.Ticks(), New List(Of Double)), yt = If(okY, ay.Ticks(), New List(Of Double))
            Dim xFont = If(ax.LabelStyle.Font, Font), yFont = If(ay.LabelStyle.Font, Font)

            ' Layout: room for the Y labels and title on the left, X labels and title below.
            Dim yLabelW = 0.0F, lastXW = 0.0F
            For Each t In yt
                yLabelW = Math.Max(yLabelW, g.MeasureString(ay.Label(t), yFont).Width)
            Next
            If xt.Count > 0 Then lastXW = g.MeasureString(ax.Label(xt(xt.Count - 1)), xFont).Width
            Dim yTitleH = TitleHeight(g, ay), xTitleH = TitleHeight(g, ax)
            Dim yLabelH = g.MeasureString("0", yFont).Height, xLabelH = g.MeasureString("0", xFont).Height
            Dim plot = RectangleF.FromLTRB(8 + yTitleH + yLabelW + 6, 6 + yLabelH / 2,
                                           Width - 8 - Math.Max(lastXW / 2, 4), Height - 8 - xTitleH - xLabelH - 6)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            ax.P0 = plot.Left : ax.P1 = plot.Right
            ay.P0 = plot.Bottom : ay.P1 = plot.Top

            If okX AndAlso okY Then
                Dim saved = g.Save()
                g.SetClip(plot)
                DrawStrips(g, ax, plot, True)
                DrawStrips(g, ay, plot, False)
                Using grid As New Pen(Color.FromArgb(215, 215, 215))
                    For Each t In xt
                        Dim x = CSng(ax.MapT(t))
                        g.DrawLine(grid, x, plot.Top, x, plot.Bottom)
                    Next
                    For Each t In yt
                        Dim y = CSng(ay.MapT(t))
                        g.DrawLine(grid, plot.Left, y, plot.Right, y)
                    Next
                End Using
                For i = 0 To Series.Count - 1
                    If Series(i).Points.Count > 0 Then DrawSeries(g, Series(i), i, ax, ay, plot)
                Next
                g.Restore(saved)
            End If
            g.DrawRectangle(Pens.Black, plot.X, plot.Y, plot.Width, plot.Height)

            ' Tick marks and labels; a label overlapping the previous one is left out.
            Dim lastEdge = Single.NegativeInfinity
            For Each t In xt
                Dim x = CSng(ax.MapT(t)), txt = ax.Label(t), w = g.MeasureString(txt, xFont).Width
                g.DrawLine(Pens.Black, x, plot.Bottom, x, plot.Bottom + 4)
                If x - w / 2 >= lastEdge Then
                    g.DrawString(txt, xFont, Brushes.Black, x - w / 2, plot.Bottom + 5)
                    lastEdge = x + w / 2 + 2
                End If
            Next
            lastEdge = Single.PositiveInfinity
            For Each t In yt
                Dim y = CSng(ay.MapT(t)), txt = ay.Label(t), w = g.MeasureString(txt, yFont).Width
                g.DrawLine(Pens.Black, plot.Left - 4, y, plot.Left, y)
                If y + yLabelH / 2 <= lastEdge Then
                    g.DrawString(txt, yFont, Brushes.Black, plot.Left - 5 - w, y - yLabelH / 2)
                    lastEdge = y - yLabelH / 2
                End If
            Next

            ' Axis titles: X centred below, Y rotated and centred on the left.
            Using fmt As New StringFormat With {.Alignment = StringAlignment.Center}
                If xTitleH > 0 Then
                    Using b As New SolidBrush(ax.TitleForeColor)
                        g.DrawString(ax.Title, If(ax.TitleFont, Font), b, (plot.Left + plot.Right) / 2, Height - 4 - xTitleH, fmt)
                    End Using
                End If
                If yTitleH > 0 Then
                    Dim saved = g.Save()
                    g.TranslateTransform(6, (plot.Top + plot.Bottom) / 2)
                    g.RotateTransform(-90)
                    Using b As New SolidBrush(ay.TitleForeColor)
                        g.DrawString(ay.Title, If(ay.TitleFont, Font), b, 0, 0, fmt)
                    End Using
                    g.Restore(saved)
                End If
            End Using

            For Each a In Annotations
                Dim ta = TryCast(a, TextAnnotation)
                If ta IsNot Nothing AndAlso okX AndAlso okY Then DrawAnnotation(g, ta, area, plot)
            Next
        End Sub

        Private Function TitleHeight(g As Graphics, a As Axis) As Single
            If String.IsNullOrEmpty(a.Title) Then Return 0
            Return g.MeasureString(a.Title, If(a.TitleFont, Font)).Height
        End Function

        Friend Shared Function IsFinite(v As Double) As Boolean
            Return Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v)
        End Function

        ' Bands of colour across the plot; on a logarithmic axis offset and width are exponents.
        Private Shared Sub DrawStrips(g As Graphics, a As Axis, plot As RectangleF, vertical As Boolean)
            For Each sl In a.StripLines
                If sl Is Nothing OrElse sl.BackColor.A = 0 OrElse Not (sl.StripWidth > 0) Then Continue For
                Dim iv = sl.Interval, start = sl.IntervalOffset
                If iv > 0 AndAlso IsFinite(iv) Then start += Math.Floor((a.Lo - start) / iv) * iv
                Using b As New SolidBrush(sl.BackColor)
                    For n = 0 To 200
                        Dim p0 = a.MapT(start), p1 = a.MapT(start + sl.StripWidth)
                        If vertical Then
                            Dim l = Math.Max(Math.Min(p0, p1), plot.Left), r = Math.Min(Math.Max(p0, p1), plot.Right)
                            If r > l Then g.FillRectangle(b, CSng(l), plot.Top, CSng(r - l), plot.Height)
                        Else
                            Dim t = Math.Max(Math.Min(p0, p1), plot.Top), bt = Math.Min(Math.Max(p0, p1), plot.Bottom)
                            If bt > t Then g.FillRectangle(b, plot.Left, CSng(t), plot.Width, CSng(bt - t))
                        End If
                        start += iv
                        If Not (iv > 0) OrElse Not (start < a.Hi) Then Exit For
                    Next
                End Using
            Next
        End Sub

        Private Shared Sub DrawSeries(g As Graphics, s As Series, index As Integer, ax As Axis, ay As Axis, plot As RectangleF)
            Dim n = s.Points.Count
            Dim px(n - 1) As Double, py(n - 1) As Double
            For i = 0 To n - 1
                px(i) = ax.MapT(ax.ToAxis(s.Points.Xs(i)))
                py(i) = ay.MapT(ay.ToAxis(s.Points.Ys(i)))
                If Not IsFinite(px(i)) OrElse Not IsFinite(py(i)) Then px(i) = Double.NaN
            Next
            Dim col = If(s.Color.IsEmpty, Palette(index Mod Palette.Length), s.Color)
            Using pen As New Pen(col, Math.Max(1, s.BorderWidth))
                pen.LineJoin = LineJoin.Round
                Select Case s.BorderDashStyle
                    Case ChartDashStyle.Dash : pen.DashStyle = DashStyle.Dash
                    Case ChartDashStyle.DashDot : pen.DashStyle = DashStyle.DashDot
                    Case ChartDashStyle.DashDotDot : pen.DashStyle = DashStyle.DashDotDot
                    Case ChartDashStyle.Dot : pen.DashStyle = DashStyle.Dot
                End Select
                ' Clip each segment to the plot and join the visible pieces into polylines.
                Dim run As New List(Of PointF)
                For i = 1 To n - 1
                    Dim x0 = px(i - 1), y0 = py(i - 1), x1 = px(i), y1 = py(i)
                    If Double.IsNaN(x0) OrElse Double.IsNaN(x1) OrElse Not ClipSegment(plot, x0, y0, x1, y1) Then Continue For
                    Dim p0 As New PointF(CSng(x0), CSng(y0)), p1 As New PointF(CSng(x1), CSng(y1))
                    If run.Count > 0 AndAlso run(run.Count - 1) <> p0 Then
                        If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                        run.Clear()
                    End If
                    If run.Count = 0 Then run.Add(p0)
                    If run(run.Count - 1) <> p1 Then run.Add(p1)
                Next
                If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
            End Using
            If s.MarkerStyle = MarkerStyle.None OrElse s.MarkerSize <= 0 Then Return
            Using b As New SolidBrush(If(s.MarkerColor.IsEmpty, col, s.MarkerColor))
                For i = 0 To n - 1
                    If Not Double.IsNaN(px(i)) AndAlso plot.Contains(CSng(px(i)), CSng(py(i))) Then
                        DrawMarker(g, b, s.MarkerStyle, CSng(px(i)), CSng(py(i)), s.MarkerSize / 2.0F)
                    End If
                Next
            End Using
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, b As Brush, style As MarkerStyle, x As Single, y As Single, r As Single)
            Dim tips = 0, inner = 1.0
            Select Case style
                Case MarkerStyle.Circle : g.FillEllipse(b, x - r, y - r, 2 * r, 2 * r) : Return
                Case MarkerStyle.Square : g.FillRectangle(b, x - r, y - r, 2 * r, 2 * r) : Return
                Case MarkerStyle.Diamond : tips = 4
                Case MarkerStyle.Triangle : tips = 3
                Case MarkerStyle.Cross : tips = 4 : inner = 0.3
                Case MarkerStyle.Star4 : tips = 4 : inner = 0.4
                Case MarkerStyle.Star5 : tips = 5 : inner = 0.45
                Case MarkerStyle.Star6 : tips = 6 : inner = 0.5
                Case MarkerStyle.Star10 : tips = 10 : inner = 0.6
                Case Else : Return
            End Select
            ' Regular polygon (inner = 1) or star with tips pointing up.
            Dim steps = If(inner < 1, 2 * tips, tips), pts As New List(Of PointF)
            For k = 0 To steps - 1
                Dim ang = -Math.PI / 2 + 2 * Math.PI * k / steps, rr = If(inner < 1 AndAlso k Mod 2 = 1, r * inner, r)
                pts.Add(New PointF(CSng(x + rr * Math.Cos(ang)), CSng(y + rr * Math.Sin(ang))))
            Next
            g.FillPolygon(b, pts.ToArray())
        End Sub

        ' Liang-Barsky: shortens the segment to the part inside r; False when nothing is inside.
        Private Shared Function ClipSegment(r As RectangleF, ByRef x0 As Double, ByRef y0 As Double, ByRef x1 As Double, ByRef y1 As Double) As Boolean
            Dim dx = x1 - x0, dy = y1 - y0, t0 = 0.0, t1 = 1.0
            Dim p() = {-dx, dx, -dy, dy}, q() = {x0 - r.Left, r.Right - x0, y0 - r.Top, r.Bottom - y0}
            For k = 0 To 3
                If p(k) = 0 Then
                    If q(k) < 0 Then Return False
                Else
                    Dim t = q(k) / p(k)
                    If p(k) < 0 Then t0 = Math.Max(t0, t) Else t1 = Math.Min(t1, t)
                End If
            Next
            If t0 > t1 Then Return False
            x1 = x0 + t1 * dx : y1 = y0 + t1 * dy
            x0 += t0 * dx : y0 += t0 * dy
            Return True
        End Function

        Private Sub DrawAnnotation(g As Graphics, a As TextAnnotation, area As ChartArea, plot As RectangleF)
            If String.IsNullOrEmpty(a.Text) Then Return
            Dim axx = If(a.AxisX, area.AxisX), axy = If(a.AxisY, area.AxisY)
            Dim px = axx.MapT(axx.ToAxis(a.X)), py = axy.MapT(axy.ToAxis(a.Y))
            If Not IsFinite(px) OrElse Not IsFinite(py) OrElse Math.Abs(px) > 100000.0 OrElse Math.Abs(py) > 100000.0 Then Return
            Dim fnt = If(a.Font, Font), text = If(a.IsMultiline, a.Text, a.Text.Replace(vbCr, "").Replace(vbLf, " "))
            Dim size = g.MeasureString(text, fnt)
            ' ContentAlignment: columns Left/Center/Right are bits 1/2/4 of each group; rows are groups of 4 bits.
            Dim al = CInt(a.Alignment)
            Dim col = If((al And &H111) <> 0, 0, If((al And &H222) <> 0, 1, 2)), row = If(al < &H10, 0, If(al < &H100, 1, 2))
            Dim box As New RectangleF(CSng(px - col * size.Width / 2), CSng(py - row * size.Height / 2), size.Width, size.Height)
            Dim saved = g.Save()
            ' Any value other than empty or "NotSet" clips to the first area's plot, whatever area
            ' it names, while in the real library this property names the chart area to clip to.
            If Not String.IsNullOrEmpty(a.ClipToChartArea) AndAlso a.ClipToChartArea <> "NotSet" Then g.SetClip(plot)
            If a.BackColor.A > 0 Then
                Using b As New SolidBrush(a.BackColor)
                    g.FillRectangle(b, box)
                End Using
            End If
            If TypeOf a Is RectangleAnnotation AndAlso a.LineColor.A > 0 Then
                Using p As New Pen(a.LineColor)
                    g.DrawRectangle(p, box.X, box.Y, box.Width, box.Height)
                End Using
            End If
            Using b As New SolidBrush(If(a.ForeColor.IsEmpty, Color.Black, a.ForeColor))
                g.DrawString(text, fnt, b, box.X, box.Y)
            End Using
            g.Restore(saved)
        End Sub
    End Class

    Public Class ChartArea
        Friend Owner As Chart
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis

        Public Sub New()
            AxisX = New Axis(Me)
            AxisY = New Axis(Me)
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As ChartArea
            Get
                For Each a In Me
                    If a.Name = name Then Return a
                Next
                Throw New ArgumentException("No chart area named '" & name & "'.")
            End Get
        End Property

        ''' <summary>Repaints the chart.</summary>
        Public Sub Invalidate()
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ChartArea)
            MyBase.InsertItem(index, item)
            ' Names are not checked here, so a second area with an existing name is accepted,
            ' while the real collection throws an ArgumentException for a duplicate name.
            If item IsNot Nothing Then item.Owner = _chart
            _chart.Invalidate()
        End Sub
    End Class

    ''' <summary>One axis. Minimum/Maximum are values; on a logarithmic axis Interval is in powers of ten.</summary>
    Public Class Axis
        Private ReadOnly _area As ChartArea
        Private _min As Double = Double.NaN, _max As Double = Double.NaN, _interval As Double, _log As Boolean
        Private _title As String = "", _titleFont As New Font(FontFamily.GenericSansSerif, 8.0F), _titleColor As Color = Color.Black
        Friend Lo, Hi As Double     ' shown range in axis units (log10 of the values on a log axis)
        Friend P0, P1 As Double     ' pixel positions of Lo and Hi

        Public ReadOnly Property LabelStyle As LabelStyle
        Public ReadOnly Property StripLines As StripLinesCollection

        Friend Sub New(area As ChartArea)
            _area = area
            LabelStyle = New LabelStyle(Me)
            StripLines = New StripLinesCollection(Me)
        End Sub

        Friend Sub Changed()
            If _area IsNot Nothing AndAlso _area.Owner IsNot Nothing Then _area.Owner.Invalidate()
        End Sub

        Public Property Minimum As Double
            Get
                Return _min
            End Get
            Set(value As Double)
                _min = value : Changed()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _max
            End Get
            Set(value As Double)
                _max = value : Changed()
            End Set
        End Property

        Public Property Interval As Double
            Get
                Return _interval
            End Get
            Set(value As Double)
                _interval = value : Changed()
            End Set
        End Property

        Public Property IsLogarithmic As Boolean
            Get
                Return _log
            End Get
            Set(value As Boolean)
                _log = value : Changed()
            End Set
        End Property

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = value : Changed()
            End Set
        End Property

        Public Property TitleFont As Font
            Get
                Return _titleFont
            End Get
            Set(value As Font)
                _titleFont = value : Changed()
            End Set
        End Property

        Public Property TitleForeColor As Color
            Get
                Return _titleColor
            End Get
            Set(value As Color)
                _titleColor = value : Changed()
            End Set
        End Property

        ' Value -> axis units; NaN for values a logarithmic axis cannot show.
        Friend Function ToAxis(v As Double) As Double
            If Not _log Then Return v
            ' Values of zero or less become NaN and are silently left out of the extent, the lines
            ' and the markers, while the real Chart throws when a logarithmic axis meets such
            ' data.
            Return If(v > 0, Math.Log10(v), Double.NaN)
        End Function

        Friend Function MapT(t As Double) As Double
            Return P0 + (t - Lo) / (Hi - Lo) * (P1 - P0)
        End Function

        ' Fixes Lo/Hi from Minimum/Maximum, or from the data extent (axis units) where automatic.
        ' Returns False when the range cannot be drawn.
        Friend Function SetRange(dLo As Double, dHi As Double) As Boolean
            Dim autoLo = Double.IsNaN(_min) OrElse (_log AndAlso _min <= 0)
            Dim autoHi = Double.IsNaN(_max) OrElse (_log AndAlso _max <= 0)
            If Not (dLo <= dHi) Then
                dLo = If(_log, -1, 0) : dHi = If(_log, 0, 1)
            ElseIf dLo = dHi Then
                Dim d = If(_log OrElse dLo = 0, 1, Math.Abs(dLo) * 0.1)
                dLo -= d : dHi += d
            End If
            If Not _log AndAlso dLo > 0 Then dLo = 0
            If Not _log AndAlso dHi < 0 Then dHi = 0
            Dim st = AutoStep(dLo, dHi)
            Lo = If(autoLo, Math.Floor(dLo / st) * st, ToAxis(_min))
            Hi = If(autoHi, Math.Ceiling(dHi / st) * st, ToAxis(_max))
            If autoLo AndAlso Lo >= Hi Then Lo = Hi - 5 * st
            If autoHi AndAlso Hi <= Lo Then Hi = Lo + 5 * st
            Return Chart.IsFinite(Lo) AndAlso Chart.IsFinite(Hi) AndAlso Hi > Lo AndAlso Chart.IsFinite(Hi - Lo)
        End Function

        ' A round step giving about five intervals; whole decades on a logarithmic axis.
        Private Function AutoStep(lo As Double, hi As Double) As Double
            Dim raw = (hi - lo) / 5
            If Not (raw > 0) OrElse Double.IsInfinity(raw) Then Return 1
            Dim p = Math.Pow(10, Math.Floor(Math.Log10(raw))), f = raw / p
            Dim st = If(f < 1.5, 1, If(f < 3, 2, If(f < 7, 5, 10))) * p
            Return If(_log, Math.Max(1, Math.Round(st)), st)
        End Function

        ' Tick positions in axis units, from Lo every Interval (at most 201 ticks).
        Friend Function Ticks() As List(Of Double)
            Dim res As New List(Of Double)
            Dim st = If(_interval > 0 AndAlso Chart.IsFinite(_interval), _interval, 0.0)
            If st = 0 OrElse (Hi - Lo) / st > 200 Then st = AutoStep(Lo, Hi)
            For i = 0 To 200
                Dim t = Lo + i * st
                If t > Hi + st * 0.000001 Then Exit For
                res.Add(If(Math.Abs(t) < st * 0.000000001, 0, t))
            Next
            Return res
        End Function

        Friend Function Label(t As Double) As String
            Dim v = If(_log, Math.Pow(10, t), t)
            Dim f = If(LabelStyle.Format, "")
            If f.StartsWith("{") AndAlso f.EndsWith("}") Then f = f.Substring(1, f.Length - 2)
            Try
                Return If(f = "", v.ToString(), v.ToString(f))
            Catch ex As Exception
                Return v.ToString()
            End Try
        End Function
    End Class

    Public Class LabelStyle
        Private ReadOnly _axis As Axis
        Private _format As String = "", _font As New Font(FontFamily.GenericSansSerif, 8.0F)

        Friend Sub New(axis As Axis)
            _axis = axis
        End Sub

        ''' <summary>A .NET numeric format such as "0.00" or "0.0e+0", optionally wrapped in braces.</summary>
        Public Property Format As String
            Get
                Return _format
            End Get
            Set(value As String)
                _format = value : _axis.Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : _axis.Changed()
            End Set
        End Property
    End Class

    ''' <summary>A band across the plot from IntervalOffset to IntervalOffset + StripWidth, repeated
    ''' every Interval (0 = once). On a logarithmic axis these are powers of ten.</summary>
    Public Class StripLine
        Public Property IntervalOffset As Double
        Public Property StripWidth As Double
        Public Property Interval As Double
        Public Property BackColor As Color
    End Class

    Public Class StripLinesCollection
        Inherits Collection(Of StripLine)
        Private ReadOnly _axis As Axis

        Friend Sub New(axis As Axis)
            _axis = axis
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As StripLine)
            MyBase.InsertItem(index, item)
            _axis.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _axis.Changed()
        End Sub
    End Class

    Public Class Series
        Friend Owner As Chart
        Private _color As Color, _markerColor As Color, _width As Integer = 1, _markerSize As Integer = 5
        Private _dash As ChartDashStyle = ChartDashStyle.Solid, _marker As MarkerStyle = MarkerStyle.None

        Public Property Name As String = ""
        ''' <summary>
        ''' This defaults to Line and is never read when drawing, whereas the real Series defaults
        ''' to Column and is drawn according to this type.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        ''' <summary>Line colour; Color.Empty picks a palette colour by series index.</summary>
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value : Changed()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Changed()
            End Set
        End Property

        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return _dash
            End Get
            Set(value As ChartDashStyle)
                _dash = value : Changed()
            End Set
        End Property

        ''' <summary>Marker fill colour; Color.Empty uses the line colour.</summary>
        Public Property MarkerColor As Color
            Get
                Return _markerColor
            End Get
            Set(value As Color)
                _markerColor = value : Changed()
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                Return _markerSize
            End Get
            Set(value As Integer)
                _markerSize = value : Changed()
            End Set
        End Property

        Public Property MarkerStyle As MarkerStyle
            Get
                Return _marker
            End Get
            Set(value As MarkerStyle)
                _marker = value : Changed()
            End Set
        End Property
    End Class

    Public Class DataPointCollection
        Private ReadOnly _series As Series
        Friend ReadOnly Xs As New List(Of Double), Ys As New List(Of Double)

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Xs.Count
            End Get
        End Property

        ''' <summary>
        ''' This is a Sub here, while the real AddXY returns the index of the new point, and points
        ''' hold only X and Y with no DataPoint objects, so per-point colours or labels cannot be
        ''' set.
        ''' </summary>
        Public Sub AddXY(x As Double, y As Double)
            Xs.Add(x) : Ys.Add(y)
            _series.Changed()
        End Sub

        Public Sub Clear()
            Xs.Clear() : Ys.Clear()
            _series.Changed()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                For Each s In Me
                    If s.Name = name Then Return s
                Next
                Throw New ArgumentException("No series named '" & name & "'.")
            End Get
        End Property

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            ' Series names are not checked for duplicates here, unlike the real collection, which
            ' throws an ArgumentException when a name is already in use.
            MyBase.InsertItem(index, item)
            If item IsNot Nothing Then item.Owner = _chart
            _chart.Invalidate()
        End Sub
    End Class

    Public MustInherit Class Annotation
        Public Property X As Double = Double.NaN
        Public Property Y As Double = Double.NaN
        ''' <summary>
        ''' Width and IsSizeAlwaysRelative are stored but never read, and DrawAnnotation sizes the
        ''' box from the measured text instead, while the real chart uses them to size the
        ''' annotation.
        ''' </summary>
        Public Property Width As Double = Double.NaN
        ''' <summary>Axes that map X and Y; Nothing means the axes of the chart's first area.</summary>
        Public Property AxisX As Axis
        Public Property AxisY As Axis
        Public Property Font As New Font(FontFamily.GenericSansSerif, 8.0F)
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Empty
        Public Property LineColor As Color = Color.Black
        ''' <summary>Where the anchor point sits on the text: TopLeft = text's top-left corner,
        ''' BottomCenter = text centred above the point.</summary>
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ClipToChartArea As String = "NotSet"
        Public Property IsSizeAlwaysRelative As Boolean = True
        ''' <summary>
        ''' These four flags are stored but never read, so the stub gives none of the moving,
        ''' selecting or text editing by mouse that the real Chart enables with them.
        ''' </summary>
        Public Property AllowMoving As Boolean
        Public Property AllowAnchorMoving As Boolean
        Public Property AllowSelecting As Boolean
        Public Property AllowTextEditing As Boolean
    End Class

    Public Class TextAnnotation
        Inherits Annotation
        Public Property Text As String = ""
        Public Property IsMultiline As Boolean
    End Class

    Public Class RectangleAnnotation
        Inherits TextAnnotation
    End Class

    Public Class AnnotationCollection
        Inherits Collection(Of Annotation)
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Annotation)
            MyBase.InsertItem(index, item)
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _chart.Invalidate()
        End Sub
    End Class

End Namespace
