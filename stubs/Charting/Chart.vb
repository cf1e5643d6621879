' Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart (Mono's copy throws from ChartAreas.Add, Series.Add and BeginInit): a plain control that holds its areas, series, legends and titles and paints them plainly, raising PostPaint after each area.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class ChartGraphics
        Public ReadOnly Property Graphics As Graphics

        Friend Sub New(g As Graphics)
            Graphics = g
        End Sub
    End Class

    Public Class ChartPaintEventArgs
        Inherits EventArgs

        ' The area (or, last, the chart) just painted.
        Public ReadOnly Property ChartElement As Object
        Public ReadOnly Property ChartGraphics As ChartGraphics

        Friend Sub New(element As Object, g As Graphics)
            ChartElement = element
            ChartGraphics = New ChartGraphics(g)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartElementCollection(Of ChartArea)
        Public ReadOnly Property Series As New SeriesCollection()
        Public ReadOnly Property Legends As New ChartElementCollection(Of Legend)
        Public ReadOnly Property Titles As New ChartElementCollection(Of Title)
        ''' <summary>
        ''' BackImageTransparentColor, BackSecondaryColor and BorderlineWidth are only held in this
        ''' stub, and painting never reads them. In the library they change the drawing once a back
        ''' image, a gradient or a borderline style is also set.
        ''' </summary>
        Public Property Palette As ChartColorPalette
        Public Property BackImageTransparentColor As Color
        Public Property BackSecondaryColor As Color
        Public Property BorderlineWidth As Integer = 1

        Public Event PostPaint As EventHandler(Of ChartPaintEventArgs)

        Private Initializing As Boolean

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
            Dim repaint As Action = Sub() Invalidate()
            ChartAreas.Changed = repaint
            Series.Changed = repaint
            Legends.Changed = repaint
            Titles.Changed = repaint
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            Invalidate()
        End Sub

        Protected Overridable Sub OnPostPaint(e As ChartPaintEventArgs)
            RaiseEvent PostPaint(Me, e)
        End Sub

        Private Function PaletteColor(index As Integer) As Color
            Dim colors As Color()
            Select Case Palette
                Case ChartColorPalette.Berry
                    colors = {Color.BlueViolet, Color.MediumOrchid, Color.RoyalBlue, Color.MediumVioletRed, Color.Purple, Color.Plum}
                Case ChartColorPalette.Chocolate
                    colors = {Color.Sienna, Color.Chocolate, Color.DarkRed, Color.Peru, Color.SaddleBrown, Color.BurlyWood}
                Case Else
                    colors = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.SlateGray}
            End Select
            Return colors(index Mod colors.Length)
        End Function

        Private Function SeriesColor(s As Series) As Color
            Return If(s.Color.IsEmpty, PaletteColor(Series.IndexOf(s)), s.Color)
        End Function

        ''' <summary>
        ''' Only Doughnut is treated as a ring here. Radar and BoxPlot reach the Case Else branch of
        ''' PaintPlot and are drawn as plain lines, whereas the library draws each of them as its
        ''' own kind of chart.
        ''' </summary>
        Private Shared Function IsPie(s As Series) As Boolean
            Return s.ChartType = SeriesChartType.Doughnut
        End Function

        ''' <summary>
        ''' Bar and RangeBar series are painted here as upright columns, the same as Column. The
        ''' library draws Bar series as horizontal bars along a vertical X axis.
        ''' </summary>
        Private Shared Function IsBar(s As Series) As Boolean
            Return s.ChartType = SeriesChartType.Column OrElse s.ChartType = SeriesChartType.Bar OrElse s.ChartType = SeriesChartType.RangeColumn OrElse s.ChartType = SeriesChartType.RangeBar
        End Function

        ' Points added by AddY carry no X: they stand at positions 1..n.
        Private Shared Function XOf(s As Series, i As Integer) As Double
            Return If(s.Points.All(Function(p) p.XValue = 0), i + 1, s.Points(i).XValue)
        End Function

        Private Shared Function YOf(p As DataPoint) As Double
            Return If(p.YValues IsNot Nothing AndAlso p.YValues.Length > 0, p.YValues(0), 0)
        End Function

        ' Series.Label with #PERCENT{format} (or #PERCENT) replaced by the point's share.
        Private Shared Function LabelText(label As String, value As Double, total As Double) As String
            Return Regex.Replace(label, "#PERCENT(\{([^}]*)\})?", Function(m) (value / total).ToString(If(m.Groups(2).Success, m.Groups(2).Value, "P2")))
        End Function

        Private Shared Function Aligned(alignment As ContentAlignment) As StringFormat
            Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center}
            If alignment = ContentAlignment.TopLeft OrElse alignment = ContentAlignment.MiddleLeft OrElse alignment = ContentAlignment.BottomLeft Then sf.Alignment = StringAlignment.Near
            If alignment = ContentAlignment.TopRight OrElse alignment = ContentAlignment.MiddleRight OrElse alignment = ContentAlignment.BottomRight Then sf.Alignment = StringAlignment.Far
            Return sf
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Initializing Then Return
            Dim g As Graphics = e.Graphics
            Dim bounds As Rectangle = ClientRectangle
            bounds.Inflate(-4, -4)

            ' Titles, one line each, across the top.
            For Each t As Title In Titles
                Dim f As Font = If(t.Font, Font)
                Dim h As Integer = CInt(Math.Ceiling(g.MeasureString(t.Text, f).Height))
                Using b As New SolidBrush(t.ForeColor)
                    g.DrawString(t.Text, f, b, New RectangleF(bounds.Left, bounds.Top, bounds.Width, h), Aligned(t.Alignment))
                End Using
                bounds = New Rectangle(bounds.Left, bounds.Top + h, bounds.Width, bounds.Height - h)
            Next

            ' Legends down the right side: a colour mark and the name of each of their series.
            Dim legendTop As Integer = bounds.Top
            Dim legendWidth As Integer = 0
            For Each lg As Legend In Legends
                Dim entries = Series.Where(Function(s) s.Legend = lg.Name OrElse (s.Legend = "" AndAlso lg Is Legends(0))).ToList()
                If entries.Count = 0 Then Continue For
                Dim lineH As Integer = Font.Height + 2
                Dim w As Integer = entries.Max(Function(s) CInt(g.MeasureString(s.Name, Font).Width)) + 24
                legendWidth = Math.Max(legendWidth, w)
                Dim box As New Rectangle(bounds.Right - w, legendTop, w, lineH * entries.Count + 4)
                If Not lg.BackColor.IsEmpty Then
                    Using b As New SolidBrush(lg.BackColor)
                        g.FillRectangle(b, box)
                    End Using
                End If
                For i As Integer = 0 To entries.Count - 1
                    Dim y As Integer = box.Top + 2 + i * lineH
                    Using b As New SolidBrush(SeriesColor(entries(i)))
                        g.FillRectangle(b, box.Left + 4, y + lineH \ 2 - 4, 12, 8)
                    End Using
                    Using b As New SolidBrush(lg.ForeColor)
                        g.DrawString(entries(i).Name, Font, b, box.Left + 20, y)
                    End Using
                Next
                legendTop = box.Bottom + 4
            Next
            If legendWidth > 0 Then bounds.Width -= legendWidth + 4

            ' The areas share the rest, one above the other.
            For i As Integer = 0 To ChartAreas.Count - 1
                Dim area As ChartArea = ChartAreas(i), first As Boolean = (i = 0)
                Dim r As New Rectangle(bounds.Left, bounds.Top + i * bounds.Height \ ChartAreas.Count, bounds.Width, bounds.Height \ ChartAreas.Count)
                Dim own = Series.Where(Function(s) s.ChartArea = area.Name OrElse (s.ChartArea = "" AndAlso first)).ToList()
                If r.Width > 20 AndAlso r.Height > 20 Then
                    Dim state As GraphicsState = g.Save()
                    g.SmoothingMode = SmoothingMode.AntiAlias
                    If Not area.BackColor.IsEmpty Then
                        Using b As New SolidBrush(area.BackColor)
                            g.FillRectangle(b, r)
                        End Using
                    End If
                    If own.Any(AddressOf IsPie) Then
                        PaintPie(g, own.First(AddressOf IsPie), r)
                    Else
                        PaintPlot(g, area, own, r)
                    End If
                    g.Restore(state)
                End If
                OnPostPaint(New ChartPaintEventArgs(area, g))
            Next
            OnPostPaint(New ChartPaintEventArgs(Me, g))
        End Sub

        ' Slices in proportion to the first Y value of each point; a doughnut leaves its middle empty.
        Private Sub PaintPie(g As Graphics, s As Series, r As Rectangle)
            Dim total As Double = s.Points.Sum(Function(p) Math.Abs(YOf(p)))
            If total <= 0 Then Return
            Dim d As Integer = Math.Min(r.Width, r.Height) - 8
            Dim circle As New Rectangle(r.Left + (r.Width - d) \ 2, r.Top + (r.Height - d) \ 2, d, d)
            Dim hole As Rectangle = circle
            hole.Inflate(-d \ 4, -d \ 4)
            Using path As New GraphicsPath()
                path.AddEllipse(hole)
                g.SetClip(path, CombineMode.Exclude)
            End Using
            Dim angle As Single = -90
            For i As Integer = 0 To s.Points.Count - 1
                Dim sweep As Single = CSng(Math.Abs(YOf(s.Points(i))) / total * 360)
                Using b As New SolidBrush(PaletteColor(i))
                    g.FillPie(b, circle, angle, sweep)
                End Using
                angle += sweep
            Next
            g.ResetClip()
            ' Labels in the middle of the ring, at the middle of each slice.
            angle = -90
            For i As Integer = 0 To s.Points.Count - 1
                Dim value As Double = Math.Abs(YOf(s.Points(i)))
                Dim sweep As Single = CSng(value / total * 360)
                Dim text As String = If(s.Label <> "", LabelText(s.Label, value, total), If(s.IsValueShownAsLabel, value.ToString(), ""))
                If text <> "" Then
                    Dim a As Double = (angle + sweep / 2) * Math.PI / 180
                    Dim radius As Double = d * 3 / 8
                    Dim c As New PointF(CSng(circle.Left + d / 2 + radius * Math.Cos(a)), CSng(circle.Top + d / 2 + radius * Math.Sin(a)))
                    Dim size As SizeF = g.MeasureString(text, Font)
                    Using b As New SolidBrush(s.LabelForeColor)
                        g.DrawString(text, Font, b, c.X - size.Width / 2, c.Y - size.Height / 2)
                    End Using
                End If
                angle += sweep
            Next
        End Sub

        ' Sets the values an axis shows: lo..hi, unless the axis fixes either end.
        Private Shared Sub SetRange(axis As Axis, lo As Double, hi As Double)
            If Not Double.IsNaN(axis.Minimum) Then lo = axis.Minimum
            If Not Double.IsNaN(axis.Maximum) Then hi = axis.Maximum
            If hi <= lo Then hi = lo + 1
            axis.ViewMin = lo : axis.ViewMax = hi
        End Sub

        ' Tick values: every Interval from the minimum, or else a round step (1, 2 or 5 times a power of ten) giving about five.
        Private Shared Function Ticks(axis As Axis) As IEnumerable(Of Double)
            Dim stepSize As Double = axis.Interval, first As Double = axis.ViewMin
            If Double.IsNaN(stepSize) OrElse stepSize <= 0 Then
                Dim raw As Double = (axis.ViewMax - axis.ViewMin) / 5
                Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
                stepSize = mag * If(raw / mag <= 1, 1, If(raw / mag <= 2, 2, If(raw / mag <= 5, 5, 10)))
                first = Math.Ceiling(axis.ViewMin / stepSize) * stepSize
            End If
            Dim n As Integer = CInt(Math.Min(50, Math.Floor((axis.ViewMax - first) / stepSize + 0.000001)))
            Return Enumerable.Range(0, n + 1).Select(Function(k) first + k * stepSize)
        End Function

        Private Shared Function TickText(value As Double, style As LabelStyle) As String
            Return value.ToString(If(style.Format <> "", style.Format, "0.##"))
        End Function

        ' Room beside the plot for an axis' tick labels and title.
        Private Function AxisRoom(g As Graphics, axis As Axis) As Integer
            Dim w As Single = If(axis.LabelStyle.Enabled, Ticks(axis).Max(Function(v) g.MeasureString(TickText(v, axis.LabelStyle), Font).Width), 0)
            Return CInt(w) + 8 + If(axis.Title <> "", Font.Height + 4, 0)
        End Function

        Private Sub PaintPlot(g As Graphics, area As ChartArea, own As List(Of Series), r As Rectangle)
            Dim hasY2 As Boolean = own.Any(Function(s) s.YAxisType = AxisType.Secondary)

            ' Ranges: X over every point (positions 1..n for AddY points), each Y axis from zero over its own series.
            Dim withPoints = own.Where(Function(s) s.Points.Count > 0).ToList()
            Dim xs = withPoints.SelectMany(Function(s) Enumerable.Range(0, s.Points.Count).Select(Function(i) XOf(s, i))).ToList()
            Dim bars As Boolean = own.Any(AddressOf IsBar)
            Dim xLo As Double = If(xs.Count > 0, xs.Min(), 0), xHi As Double = If(xs.Count > 0, xs.Max(), 1)
            If withPoints.All(Function(s) s.Points.All(Function(p) p.XValue = 0)) OrElse bars Then xLo -= 1 : xHi += 1
            SetRange(area.AxisX, xLo, xHi)
            For Each pair In {Tuple.Create(area.AxisY, AxisType.Primary), Tuple.Create(area.AxisY2, AxisType.Secondary)}
                Dim kind As AxisType = pair.Item2
                Dim ys = own.Where(Function(s) s.YAxisType = kind).SelectMany(Function(s) s.Points.Select(AddressOf YOf)).ToList()
                SetRange(pair.Item1, Math.Min(0, If(ys.Count > 0, ys.Min(), 0)), If(ys.Count > 0, ys.Max() * 1.1, 1))
            Next

            Dim leftM As Integer = AxisRoom(g, area.AxisY)
            Dim rightM As Integer = If(hasY2, AxisRoom(g, area.AxisY2), 16)
            Dim bottomM As Integer = If(area.AxisX.LabelStyle.Enabled, Font.Height + 6, 6)
            Dim plot As New Rectangle(r.Left + leftM, r.Top + 6, r.Width - leftM - rightM, r.Height - 6 - bottomM)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            area.AxisX.PixelFrom = plot.Left : area.AxisX.PixelTo = plot.Right
            For Each axis As Axis In {area.AxisY, area.AxisY2}
                axis.PixelFrom = plot.Bottom : axis.PixelTo = plot.Top
            Next

            ' Grid, axis lines, tick labels and axis titles.
            For Each v As Double In Ticks(area.AxisY)
                Dim y As Single = CSng(area.AxisY.ValueToPixelPosition(v))
                If area.AxisY.MajorGrid.Enabled Then
                    Using p As New Pen(area.AxisY.MajorGrid.LineColor)
                        g.DrawLine(p, plot.Left, y, plot.Right, y)
                    End Using
                End If
                If area.AxisY.LabelStyle.Enabled Then DrawTick(g, v, area.AxisY.LabelStyle, New RectangleF(r.Left, y - Font.Height, leftM - 4, Font.Height * 2), StringAlignment.Far)
            Next
            For Each v As Double In Ticks(area.AxisX)
                Dim x As Single = CSng(area.AxisX.ValueToPixelPosition(v))
                If area.AxisX.MajorGrid.Enabled Then
                    Using p As New Pen(area.AxisX.MajorGrid.LineColor)
                        g.DrawLine(p, x, plot.Top, x, plot.Bottom)
                    End Using
                End If
                If area.AxisX.LabelStyle.Enabled Then DrawTick(g, v, area.AxisX.LabelStyle, New RectangleF(x - 40, plot.Bottom + 2, 80, Font.Height + 2), StringAlignment.Center)
            Next
            If hasY2 Then
                For Each v As Double In Ticks(area.AxisY2)
                    Dim y As Single = CSng(area.AxisY2.ValueToPixelPosition(v))
                    If area.AxisY2.MajorGrid.Enabled Then
                        Using p As New Pen(area.AxisY2.MajorGrid.LineColor)
                            g.DrawLine(p, plot.Left, y, plot.Right, y)
                        End Using
                    End If
                    If area.AxisY2.LabelStyle.Enabled Then DrawTick(g, v, area.AxisY2.LabelStyle, New RectangleF(plot.Right + 4, y - Font.Height, rightM - 4, Font.Height * 2), StringAlignment.Near)
                Next
                Using p As New Pen(area.AxisY2.LineColor)
                    g.DrawLine(p, plot.Right, plot.Top, plot.Right, plot.Bottom)
                End Using
                DrawAxisTitle(g, area.AxisY2, area.AxisY2.LabelStyle.ForeColor, r.Right - Font.Height, plot)
            End If
            Using p As New Pen(area.AxisY.LineColor)
                g.DrawLine(p, plot.Left, plot.Top, plot.Left, plot.Bottom)
            End Using
            Using p As New Pen(area.AxisX.LineColor)
                g.DrawLine(p, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            End Using
            DrawAxisTitle(g, area.AxisY, area.AxisY.LabelStyle.ForeColor, r.Left, plot)

            ' The series themselves, kept inside the plot.
            g.SetClip(plot)
            Dim barSeries = own.Where(AddressOf IsBar).ToList()
            For Each s As Series In own
                Dim yAxis As Axis = If(s.YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
                Dim pts = Enumerable.Range(0, s.Points.Count).Select(Function(i) New PointF(CSng(area.AxisX.ValueToPixelPosition(XOf(s, i))), CSng(yAxis.ValueToPixelPosition(YOf(s.Points(i)))))).ToArray()
                If pts.Length = 0 Then Continue For
                Dim baseY As Single = CSng(yAxis.ValueToPixelPosition(Math.Max(yAxis.ViewMin, Math.Min(0, yAxis.ViewMax))))
                Dim c As Color = SeriesColor(s)
                Select Case s.ChartType
                    Case SeriesChartType.Column, SeriesChartType.Bar, SeriesChartType.RangeColumn, SeriesChartType.RangeBar
                        ' Side by side within each point's slot.
                        Dim slot As Single = CSng(plot.Width / Math.Max(1, area.AxisX.ViewMax - area.AxisX.ViewMin) * 0.8)
                        Dim w As Single = slot / barSeries.Count
                        Using b As New SolidBrush(c)
                            For Each pt As PointF In pts
                                Dim x As Single = pt.X - slot / 2 + barSeries.IndexOf(s) * w
                                g.FillRectangle(b, x, Math.Min(pt.Y, baseY), Math.Max(1, w - 1), Math.Abs(baseY - pt.Y))
                            Next
                        End Using
                    ' Bubble points are fixed 6-pixel dots here, whereas the library sizes each
                    ' bubble by the point's second Y value. The Range kinds below likewise use
                    ' only the first Y value and fill down to the base line, where the library
                    ' fills between a point's first two Y values.
                    Case SeriesChartType.Point, SeriesChartType.Bubble
                        Using b As New SolidBrush(c)
                            For Each pt As PointF In pts
                                g.FillEllipse(b, pt.X - 3, pt.Y - 3, 6, 6)
                            Next
                        End Using
                    Case Else
                        If s.ChartType = SeriesChartType.StepLine Then
                            pts = pts.SelectMany(Function(pt, i) If(i = 0, {pt}, {New PointF(pt.X, pts(i - 1).Y), pt})).ToArray()
                        End If
                        If s.ChartType = SeriesChartType.Area OrElse s.ChartType = SeriesChartType.SplineArea OrElse s.ChartType = SeriesChartType.Range OrElse s.ChartType = SeriesChartType.SplineRange Then
                            Using b As New SolidBrush(Color.FromArgb(128, c))
                                g.FillPolygon(b, pts.Concat({New PointF(pts.Last().X, baseY), New PointF(pts(0).X, baseY)}).ToArray())
                            End Using
                        End If
                        If pts.Length = 1 Then
                            Using b As New SolidBrush(c)
                                g.FillEllipse(b, pts(0).X - 2, pts(0).Y - 2, 4, 4)
                            End Using
                        ElseIf s.BorderWidth > 0 Then
                            Using p As New Pen(c, s.BorderWidth)
                                If s.ChartType = SeriesChartType.Spline OrElse s.ChartType = SeriesChartType.SplineArea Then g.DrawCurve(p, pts) Else g.DrawLines(p, pts)
                            End Using
                        End If
                End Select
                ' Series.Label is read only by PaintPie, so plotted series show text only through
                ' IsValueShownAsLabel. The library puts a set Label by the points of any chart
                ' type.
                If s.IsValueShownAsLabel Then
                    Using b As New SolidBrush(s.LabelForeColor)
                        For i As Integer = 0 To s.Points.Count - 1
                            Dim pt = New PointF(CSng(area.AxisX.ValueToPixelPosition(XOf(s, i))), CSng(yAxis.ValueToPixelPosition(YOf(s.Points(i)))))
                            g.DrawString(YOf(s.Points(i)).ToString(), Font, b, pt.X, pt.Y - Font.Height)
                        Next
                    End Using
                End If
            Next
            g.ResetClip()
        End Sub

        Private Sub DrawTick(g As Graphics, value As Double, style As LabelStyle, r As RectangleF, align As StringAlignment)
            Using b As New SolidBrush(style.ForeColor)
                g.DrawString(TickText(value, style), Font, b, r, New StringFormat With {.Alignment = align, .LineAlignment = StringAlignment.Center})
            End Using
        End Sub

        ' An axis title written upwards along the plot, with its left edge at x.
        Private Sub DrawAxisTitle(g As Graphics, axis As Axis, color As Color, x As Integer, plot As Rectangle)
            If axis.Title = "" Then Return
            Dim state As GraphicsState = g.Save()
            g.TranslateTransform(x, plot.Bottom)
            g.RotateTransform(-90)
            Using b As New SolidBrush(color)
                g.DrawString(axis.Title, Font, b, New RectangleF(0, 0, plot.Height, Font.Height + 2), New StringFormat With {.Alignment = StringAlignment.Center})
            End Using
            g.Restore(state)
        End Sub
    End Class

End Namespace
