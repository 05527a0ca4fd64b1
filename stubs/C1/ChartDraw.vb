' Stands in for the drawing of ComponentOne's C1.Win.C1Chart.C1Chart: plain GDI+ rendering of the chart model
' (titles, legend, axes with value labels and grid lines, the two chart groups, data labels and chart labels).
Namespace C1.Win.C1Chart
    Partial Public Class C1Chart
        Private m_Plot As RectangleF
        Private m_X0, m_X1, m_Y0, m_Y1, m_Gap As Double

        Private Shared Function IsShown(s As ChartDataSeries) As Boolean
            Return s.Display = SeriesDisplayEnum.Show
        End Function
        Private Shared Function Shown(g As ChartGroup) As IEnumerable(Of ChartDataSeries)
            Return g.ChartData.SeriesList.Where(AddressOf IsShown)
        End Function
        Private Shared Function Finite(d As Double) As Boolean
            Return Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d)
        End Function
        Private Shared Function Dash(p As LinePatternEnum) As DashStyle
            Select Case p
                Case LinePatternEnum.Dash : Return DashStyle.Dash
                Case LinePatternEnum.Dot : Return DashStyle.Dot
                Case LinePatternEnum.DashDot : Return DashStyle.DashDot
                Case LinePatternEnum.DashDotDot : Return DashStyle.DashDotDot
                Case Else : Return DashStyle.Solid
            End Select
        End Function
        Private Shared Function Pen(l As LineStyle, fallback As Color) As Pen
            Return New Pen(If(l.Color.IsEmpty, fallback, l.Color), Math.Max(1, l.Thickness)) With {.DashStyle = Dash(l.Pattern)}
        End Function
        Private Shared Function Fill(f As FillStyle, fallback As Color) As Brush
            Dim c = If(f.Color1.IsEmpty, fallback, f.Color1)
            Return New SolidBrush(Color.FromArgb(Math.Max(0, Math.Min(255, f.Alpha)), c))
        End Function

        ''' <summary>Histogram of a series: interval edges and counts, from its Y values.</summary>
        Private Shared Function HistOf(s As ChartDataSeries, ByRef edges As Double(), ByRef counts As Double()) As Boolean
            Return s.Histogram.Compute(s.Y.ToDoubles, edges, counts)
        End Function

        ''' <summary>Data range of the cartesian groups, from X and all Y arrays (and histogram bars).</summary>
        Private Sub DataRange(ByRef x0 As Double, ByRef x1 As Double, ByRef y0 As Double, ByRef y1 As Double)
            x0 = Double.MaxValue : x1 = Double.MinValue : y0 = Double.MaxValue : y1 = Double.MinValue
            ' the smallest step between X values sets the width of bars and boxes
            Dim xs = ChartGroups.Cast(Of ChartGroup).SelectMany(Function(gr) Shown(gr)).SelectMany(Function(s) Enumerable.Range(0, s.Length).Select(Function(i) s.XAt(i))).Where(AddressOf Finite).Distinct.OrderBy(Function(v) v).ToList
            m_Gap = If(xs.Count > 1, Enumerable.Range(1, xs.Count - 1).Min(Function(i) xs(i) - xs(i - 1)), 1)
            For Each grp As ChartGroup In ChartGroups
                Dim isBar = grp.ChartType = Chart2DTypeEnum.Bar OrElse grp.ChartType = Chart2DTypeEnum.Area
                Dim padX = grp.ChartType = Chart2DTypeEnum.Bar OrElse grp.ChartType = Chart2DTypeEnum.Candle OrElse grp.ChartType = Chart2DTypeEnum.HiLo OrElse grp.ChartType = Chart2DTypeEnum.HiLoOpenClose
                Dim stackTop As New Dictionary(Of Integer, Double)
                For Each s In Shown(grp)
                    If grp.ChartType = Chart2DTypeEnum.Histogram Then
                        Dim e As Double() = Nothing, c As Double() = Nothing
                        If HistOf(s, e, c) Then
                            x0 = Math.Min(x0, e.First) : x1 = Math.Max(x1, e.Last) : y0 = Math.Min(y0, 0) : y1 = Math.Max(y1, c.Max)
                            If grp.Histogram.NormalDisplay.Visible Then y1 = Math.Max(y1, NormalPeak(s, e, c))
                        End If
                        Continue For
                    End If
                    For i = 0 To s.Length - 1
                        Dim x = s.XAt(i)
                        If Finite(x) Then x0 = Math.Min(x0, x) : x1 = Math.Max(x1, x)
                        For Each arr In {s.Y, s.Y1, s.Y2, s.Y3}
                            If grp.ChartType = Chart2DTypeEnum.Bubble AndAlso arr Is s.Y1 Then Continue For
                            Dim y = ChartDataArray.ToDouble(arr(i))
                            If arr IsNot s.Y AndAlso i >= arr.Length Then Continue For
                            If grp.Stacked AndAlso arr Is s.Y AndAlso Finite(y) Then
                                stackTop(i) = If(stackTop.ContainsKey(i), stackTop(i), 0) + y : y = stackTop(i)
                            End If
                            If Finite(y) Then y0 = Math.Min(y0, y) : y1 = Math.Max(y1, y)
                        Next
                    Next
                    If isBar Then y0 = Math.Min(y0, 0) : y1 = Math.Max(y1, 0)
                Next
                If padX AndAlso x1 >= x0 AndAlso grp.ChartData.SeriesList.Count > 0 Then x0 -= m_Gap / 2 : x1 += m_Gap / 2
            Next
            If x0 > x1 Then x0 = 0 : x1 = 1
            If y0 > y1 Then y0 = 0 : y1 = 1
        End Sub
        Private Shared Function NormalPeak(s As ChartDataSeries, e As Double(), c As Double()) As Double
            Dim v = s.Y.ToDoubles.Where(AddressOf Finite).ToList
            If v.Count < 2 Then Return 0
            Dim m = v.Average, sd = Math.Sqrt(v.Sum(Function(x) (x - m) ^ 2) / (v.Count - 1))
            If sd <= 0 Then Return 0
            Return c.Sum * (e(1) - e(0)) / (sd * Math.Sqrt(2 * Math.PI))
        End Function
        ''' <summary>A round step near a tenth of the span.</summary>
        Private Shared Function NiceStep(span As Double, Optional n As Integer = 8) As Double
            If span <= 0 OrElse Not Finite(span) Then Return 1
            Dim raw = span / n, p = Math.Pow(10, Math.Floor(Math.Log10(raw))), f = raw / p
            Return p * If(f < 1.5, 1, If(f < 3, 2, If(f < 7, 5, 10)))
        End Function

        ''' <summary>Pixel of data point (x, y); an inverted chart puts X up the side.</summary>
        Private Function Map(x As Double, y As Double) As PointF
            Dim fx = If(m_X1 = m_X0, 0.5, (x - m_X0) / (m_X1 - m_X0)), fy = If(m_Y1 = m_Y0, 0.5, (y - m_Y0) / (m_Y1 - m_Y0))
            If ChartArea.AxisX.Reversed Then fx = 1 - fx
            If ChartArea.AxisY.Reversed Then fy = 1 - fy
            If ChartArea.Inverted Then Return New PointF(CSng(m_Plot.Left + fy * m_Plot.Width), CSng(m_Plot.Bottom - fx * m_Plot.Height))
            Return New PointF(CSng(m_Plot.Left + fx * m_Plot.Width), CSng(m_Plot.Bottom - fy * m_Plot.Height))
        End Function
        ''' <summary>Pixel length of a span along X.</summary>
        Private Function XLen(dx As Double) As Single
            Dim full = If(ChartArea.Inverted, m_Plot.Height, m_Plot.Width)
            Return CSng(If(m_X1 = m_X0, full, Math.Abs(dx / (m_X1 - m_X0)) * full))
        End Function

        Private Shared Sub DrawBorder(g As Graphics, b As Border, rc As RectangleF)
            If b.BorderStyle = BorderStyleEnum.None OrElse b.BorderStyle = BorderStyleEnum.Empty Then Return
            Using p As New Pen(b.Color, Math.Max(1, b.Thickness))
                If b.BorderStyle = BorderStyleEnum.Dot OrElse b.BorderStyle = BorderStyleEnum.Dotted Then p.DashStyle = DashStyle.Dot
                If b.BorderStyle = BorderStyleEnum.Dash OrElse b.BorderStyle = BorderStyleEnum.Dashed Then p.DashStyle = DashStyle.Dash
                g.DrawRectangle(p, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                If b.BorderStyle = BorderStyleEnum.Double OrElse b.BorderStyle = BorderStyleEnum.Border2 Then
                    Dim d = p.Width + 1
                    g.DrawRectangle(p, rc.X + d, rc.Y + d, rc.Width - 1 - 2 * d, rc.Height - 1 - 2 * d)
                End If
            End Using
        End Sub
        ''' <summary>Draws a title band at the top or bottom of the rest and takes its height off.</summary>
        Private Shared Sub DrawTitle(g As Graphics, t As Title, ByRef rest As RectangleF, top As Boolean)
            If Not t.Visible OrElse String.IsNullOrEmpty(t.Text) Then Return
            Dim f = If(t.Style.Font, SystemFonts.DefaultFont)
            Dim sz = g.MeasureString(t.Text, f, CInt(rest.Width))
            Dim h = sz.Height + 10
            Dim rc As New RectangleF(rest.Left, If(top, rest.Top, rest.Bottom - h), rest.Width, h)
            Dim tr As New RectangleF(rc.Left + (rc.Width - sz.Width) / 2 - 6, rc.Top + 1, sz.Width + 12, sz.Height + 6)
            If t.Style.HorizontalAlignment = AlignHorzEnum.Near Then tr.X = rc.Left + 2
            If t.Style.HorizontalAlignment = AlignHorzEnum.Far Then tr.X = rc.Right - tr.Width - 2
            If t.Style.BackColor.A > 0 Then Using b As New SolidBrush(t.Style.BackColor) : g.FillRectangle(b, tr) : End Using
            DrawBorder(g, t.Style.Border, tr)
            Using b As New SolidBrush(t.Style.ForeColor)
                g.DrawString(t.Text, f, b, New RectangleF(tr.X + 6, tr.Y + 3, sz.Width + 1, sz.Height + 1))
            End Using
            If top Then rest.Y += h
            rest.Height -= h
        End Sub

        Friend Sub DrawChart(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = If(UseAntiAliasedGraphics, SmoothingMode.AntiAlias, SmoothingMode.None)
            g.Clear(If(Style.BackColor.A = 0, Color.White, Style.BackColor))
            Dim rest As RectangleF = bounds
            DrawBorder(g, Style.Border, rest)
            rest.Inflate(-4, -4)
            DrawTitle(g, Header, rest, True)
            DrawTitle(g, Footer, rest, False)
            DrawLegend(g, rest)
            If ChartArea.Style.BackColor.A > 0 Then Using b As New SolidBrush(ChartArea.Style.BackColor) : g.FillRectangle(b, rest) : End Using
            DrawBorder(g, ChartArea.Style.Border, rest)
            rest.Inflate(-6, -6)
            If rest.Width < 20 OrElse rest.Height < 20 Then Return
            Dim t = ChartGroups.Group0.ChartType
            m_Points.Clear()
            Try
                If t = Chart2DTypeEnum.Pie Then
                    DrawPie(g, rest)
                ElseIf t = Chart2DTypeEnum.Polar OrElse t = Chart2DTypeEnum.Radar Then
                    DrawCircular(g, rest)
                Else
                    DrawCartesian(g, rest)
                End If
                DrawChartLabels(g)
            Catch ex As Exception When TypeOf ex IsNot OutOfMemoryException
                g.DrawString(ex.Message, Font, Brushes.Red, rest)
            End Try
        End Sub

        Private Sub DrawLegend(g As Graphics, ByRef rest As RectangleF)
            If Not Legend.Visible Then Return
            Dim items = ChartGroups.Cast(Of ChartGroup).SelectMany(Function(gr) Shown(gr)).Where(Function(s) s.LegendEntry AndAlso s.Label <> "").ToList
            If items.Count = 0 Then Return
            Dim f = If(Legend.Style.Font, SystemFonts.DefaultFont)
            Dim w = items.Max(Function(s) g.MeasureString(s.Label, f).Width) + 30
            If Legend.Text <> "" Then w = Math.Max(w, g.MeasureString(Legend.Text, f).Width + 10)
            Dim lh = f.GetHeight(g) + 4
            Dim h = lh * (items.Count + If(Legend.Text <> "", 1, 0)) + 8
            Dim rc As New RectangleF(rest.Right - w - 4, rest.Top + Math.Max(0, (rest.Height - h) / 2), w, Math.Min(h, rest.Height))
            If Legend.Compass = CompassEnum.West Then rc.X = rest.Left + 4
            If Legend.Style.BackColor.A > 0 Then Using b As New SolidBrush(Legend.Style.BackColor) : g.FillRectangle(b, rc) : End Using
            DrawBorder(g, Legend.Style.Border, rc)
            Dim y = rc.Top + 4
            Using fb As New SolidBrush(Legend.Style.ForeColor)
                If Legend.Text <> "" Then g.DrawString(Legend.Text, f, fb, rc.Left + 4, y) : y += lh
                For Each s In items
                    Dim c = If(s.LineStyle.Color.IsEmpty, s.SymbolStyle.Color, s.LineStyle.Color)
                    Using b As New SolidBrush(If(c.IsEmpty, Color.Gray, c))
                        g.FillRectangle(b, rc.Left + 6, y + lh / 2 - 4, 14, 8)
                    End Using
                    g.DrawString(s.Label, f, fb, rc.Left + 24, y) : y += lh
                Next
            End Using
            If Legend.Compass = CompassEnum.West Then rest.X += w + 8
            rest.Width -= w + 8
        End Sub

        Private Function Annotations(ax As Axis, lo As Double, hi As Double) As List(Of Tuple(Of Double, String))
            Dim res As New List(Of Tuple(Of Double, String))
            If ax.AnnoMethod = AnnotationMethodEnum.ValueLabels AndAlso ax.ValueLabels.Count > 0 Then
                For Each v In ax.ValueLabels
                    If v.NumericValue >= lo - 0.000001 AndAlso v.NumericValue <= hi + 0.000001 Then res.Add(Tuple.Create(v.NumericValue, v.Text))
                Next
                Return res
            End If
            Dim stp = If(Not ax.AutoMajor AndAlso ax.UnitMajor > 0, ax.UnitMajor, NiceStep(hi - lo))
            If (hi - lo) / stp > 200 Then stp = NiceStep(hi - lo)
            Dim first = Math.Ceiling(lo / stp - 0.000000001) * stp
            Dim v0 = first
            While v0 <= hi + stp * 0.000000001
                Dim t = If(ax.AnnoFormatString <> "", v0.ToString(ax.AnnoFormatString), Math.Round(v0, 10).ToString("G8"))
                If ax.AnnoMethod = AnnotationMethodEnum.DateTimeFormat Then t = Date.FromOADate(v0).ToShortDateString
                res.Add(Tuple.Create(v0, t))
                v0 += stp
            End While
            Return res
        End Function

        ''' <summary>Automatic axis limits {x0, x1, y0, y1}: the data range, Y widened to round steps.</summary>
        Friend Function AutoScale() As Double()
            Dim x0, x1, y0, y1 As Double
            DataRange(x0, x1, y0, y1)
            Dim sy = NiceStep(y1 - y0)
            If y1 = y0 Then y0 -= 1 : y1 += 1 : sy = NiceStep(y1 - y0)
            If Not (ChartGroups.Cast(Of ChartGroup).Any(Function(gr) gr.ChartType = Chart2DTypeEnum.Bar OrElse gr.ChartType = Chart2DTypeEnum.Histogram) AndAlso y0 = 0) Then y0 = Math.Floor(y0 / sy) * sy
            y1 = Math.Ceiling(y1 / sy) * sy
            If x1 = x0 Then x0 -= 1 : x1 += 1
            Return {x0, x1, y0, y1}
        End Function

        Private Sub DrawCartesian(g As Graphics, area As RectangleF)
            Dim ax = ChartArea.AxisX, ay = ChartArea.AxisY
            Dim sc = AutoScale()
            m_X0 = If(ax.AutoMin, sc(0), ax.Min) : m_X1 = If(ax.AutoMax, sc(1), ax.Max)
            m_Y0 = If(ay.AutoMin, sc(2), ay.Min) : m_Y1 = If(ay.AutoMax, sc(3), ay.Max)
            ' room for annotations and titles
            Dim f = If(ax.Font, Font), fy = If(ay.Font, Font)
            Dim xAnn = Annotations(ax, m_X0, m_X1), yAnn = Annotations(ay, m_Y0, m_Y1)
            Dim hAnn = If(ChartArea.Inverted, yAnn, xAnn), vAnn = If(ChartArea.Inverted, xAnn, yAnn)
            Dim hAx = If(ChartArea.Inverted, ay, ax), vAx = If(ChartArea.Inverted, ax, ay)
            Dim lh = f.GetHeight(g)
            Dim leftW = If(vAnn.Count = 0 OrElse Not vAx.Visible, 0, vAnn.Max(Function(a) g.MeasureString(a.Item2, f).Width)) + If(vAx.Text <> "", lh + 4, 0) + 8
            Dim rot = Math.Abs(hAx.AnnotationRotation) Mod 180
            Dim annH = If(hAnn.Count = 0, lh, If(rot >= 45, hAnn.Max(Function(a) g.MeasureString(a.Item2, f).Width), lh))
            Dim bottomH = If(hAx.Visible, annH + 8, 4) + If(hAx.Text <> "", lh + 4, 0)
            Dim rightW = If(ChartArea.AxisY2.Visible, leftW, 12)
            m_Plot = New RectangleF(area.Left + leftW, area.Top + 6, Math.Max(10, area.Width - leftW - rightW), Math.Max(10, area.Height - bottomH - 6))
            Dim pa = ChartArea.PlotArea
            If Not pa.BackColor.IsEmpty AndAlso pa.BackColor.A > 0 Then Using b As New SolidBrush(pa.BackColor) : g.FillRectangle(b, m_Plot) : End Using
            ' grid lines and annotations
            Using fb As New SolidBrush(hAx.ForeColor), vb As New SolidBrush(vAx.ForeColor), ap As New Pen(vAx.ForeColor), hp As New Pen(hAx.ForeColor)
                For Each a In vAnn
                    Dim p = If(ChartArea.Inverted, Map(a.Item1, m_Y0), Map(m_X0, a.Item1))
                    If vAx.GridMajor.Visible Then Using gp As New Pen(vAx.GridMajor.Color, vAx.GridMajor.Thickness) With {.DashStyle = Dash(vAx.GridMajor.Pattern)} : g.DrawLine(gp, m_Plot.Left, p.Y, m_Plot.Right, p.Y) : End Using
                    If vAx.Visible Then
                        Dim sz = g.MeasureString(a.Item2, f)
                        g.DrawString(a.Item2, f, vb, m_Plot.Left - sz.Width - 5, p.Y - sz.Height / 2)
                        If vAx.TickMajor <> TickMarksEnum.None Then g.DrawLine(ap, m_Plot.Left - 4, p.Y, m_Plot.Left, p.Y)
                        ' The right-hand labels shown for a visible AxisY2 are copies of the left
                        ' axis's labels at the same heights in this stub, whereas in
                        ' ComponentOne's chart AxisY2 keeps its own scale and annotations for the
                        ' second chart group.
                        If ChartArea.AxisY2.Visible Then g.DrawString(a.Item2, f, vb, m_Plot.Right + 5, p.Y - sz.Height / 2)
                    End If
                Next
                For Each a In hAnn
                    Dim p = If(ChartArea.Inverted, Map(m_X0, a.Item1), Map(a.Item1, m_Y0))
                    If hAx.GridMajor.Visible Then Using gp As New Pen(hAx.GridMajor.Color, hAx.GridMajor.Thickness) With {.DashStyle = Dash(hAx.GridMajor.Pattern)} : g.DrawLine(gp, p.X, m_Plot.Top, p.X, m_Plot.Bottom) : End Using
                    If hAx.Visible Then
                        Dim sz = g.MeasureString(a.Item2, f)
                        If rot >= 45 Then
                            Dim st = g.Save
                            g.TranslateTransform(p.X - sz.Height / 2, m_Plot.Bottom + 5 + sz.Width)
                            g.RotateTransform(-90)
                            g.DrawString(a.Item2, f, fb, 0, 0)
                            g.Restore(st)
                        Else
                            g.DrawString(a.Item2, f, fb, p.X - sz.Width / 2, m_Plot.Bottom + 5)
                        End If
                        If hAx.TickMajor <> TickMarksEnum.None Then g.DrawLine(hp, p.X, m_Plot.Bottom, p.X, m_Plot.Bottom + 4)
                    End If
                Next
                If vAx.Visible Then g.DrawLine(ap, m_Plot.Left, m_Plot.Top, m_Plot.Left, m_Plot.Bottom)
                If hAx.Visible Then g.DrawLine(hp, m_Plot.Left, m_Plot.Bottom, m_Plot.Right, m_Plot.Bottom)
                If pa.Boxed Then g.DrawRectangle(Pens.Black, m_Plot.X, m_Plot.Y, m_Plot.Width, m_Plot.Height)
                ' axis titles
                If hAx.Text <> "" Then
                    Dim sz = g.MeasureString(hAx.Text, f)
                    g.DrawString(hAx.Text, f, fb, m_Plot.Left + (m_Plot.Width - sz.Width) / 2, area.Bottom - lh - 2)
                End If
                If vAx.Text <> "" Then
                    Dim sz = g.MeasureString(vAx.Text, f)
                    Dim st = g.Save
                    g.TranslateTransform(area.Left + 2, m_Plot.Top + (m_Plot.Height + sz.Width) / 2)
                    g.RotateTransform(-90)
                    g.DrawString(vAx.Text, f, vb, 0, 0)
                    g.Restore(st)
                End If
            End Using
            Dim clip = g.Clip
            g.SetClip(RectangleF.Inflate(m_Plot, 2, 2))
            ' Both chart groups are drawn against the same X and Y scale (m_X0..m_X1, m_Y0..m_Y1)
            ' in this stub, so series in the second group are placed by the left Y axis, unlike
            ' ComponentOne's chart, which plots the second chart group against AxisY2.
            For gi = 0 To 1
                DrawGroup(g, ChartGroups(gi), gi)
            Next
            g.Clip = clip
        End Sub

        Private Sub DrawGroup(g As Graphics, grp As ChartGroup, gi As Integer)
            Dim series = Shown(grp).ToList
            If series.Count = 0 Then Return
            Dim baseY = Math.Max(m_Y0, Math.Min(0, m_Y1))
            Select Case grp.ChartType
                Case Chart2DTypeEnum.Histogram
                    For Each s In series
                        Dim e As Double() = Nothing, c As Double() = Nothing
                        If Not HistOf(s, e, c) Then Continue For
                        Dim col = If(s.FillStyle.Color1.IsEmpty, s.LineStyle.Color, s.FillStyle.Color1)
                        Using b = Fill(s.FillStyle, col), p = Pen(s.LineStyle, Color.Black)
                            Select Case s.Histogram.DisplayType
                                Case DisplayTypeEnum.FrequencyGraph
                                    Dim pts = Enumerable.Range(0, c.Length).Select(Function(k) Map((e(k) + e(k + 1)) / 2, c(k))).ToArray
                                    If pts.Length > 2 AndAlso s.FitType = FitTypeEnum.Spline Then g.DrawCurve(p, pts) Else If pts.Length > 1 Then g.DrawLines(p, pts)
                                Case DisplayTypeEnum.StepChart
                                    Dim pts As New List(Of PointF)
                                    For k = 0 To c.Length - 1 : pts.Add(Map(e(k), c(k))) : pts.Add(Map(e(k + 1), c(k))) : Next
                                    g.DrawLines(p, pts.ToArray)
                                Case Else
                                    For k = 0 To c.Length - 1
                                        Dim r = RectOf(Map(e(k), c(k)), Map(e(k + 1), 0))
                                        g.FillRectangle(b, r) : g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                                    Next
                            End Select
                        End Using
                        If grp.Histogram.NormalDisplay.Visible Then DrawNormal(g, s, e, c, grp.Histogram.NormalDisplay)
                    Next
                Case Chart2DTypeEnum.Bar
                    Dim n = series.Count, cw = m_Gap * grp.Bar.ClusterWidth / 100.0
                    Dim stack As New Dictionary(Of Integer, Double)
                    For si = 0 To n - 1
                        Dim s = series(si)
                        Using b = Fill(s.FillStyle, s.LineStyle.Color), p As New Pen(Color.FromArgb(96, Color.Black))
                            For i = 0 To s.Length - 1
                                Dim y = ChartDataArray.ToDouble(s.Y(i)), x = s.XAt(i)
                                If Not Finite(y) OrElse Not Finite(x) Then Continue For
                                Dim lo = baseY, hi = y
                                If grp.Stacked Then lo = If(stack.ContainsKey(i), stack(i), 0) : hi = lo + y : stack(i) = hi
                                Dim w = cw / If(grp.Stacked, 1, n), xs = If(grp.Stacked, x - cw / 2, x - cw / 2 + si * w)
                                Dim r = RectOf(Map(xs, hi), Map(xs + w, lo))
                                g.FillRectangle(b, r) : g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                                Remember(s, i, Map(x, hi))
                            Next
                        End Using
                    Next
                Case Chart2DTypeEnum.HiLo, Chart2DTypeEnum.HiLoOpenClose, Chart2DTypeEnum.Candle
                    For Each s In series
                        Dim col = If(s.LineStyle.Color.IsEmpty, Color.Black, s.LineStyle.Color)
                        Dim halfW = If(grp.HiLoData.FullWidth, XLen(m_Gap / 2) * 0.8F, Math.Max(3, s.SymbolStyle.Size / 2.0F))
                        Using p As New Pen(col, Math.Max(1, s.LineStyle.Thickness)), b As New SolidBrush(If(s.FillStyle.Color1.IsEmpty, Color.FromArgb(160, col), s.FillStyle.Color1))
                            For i = 0 To s.Length - 1
                                Dim x = s.XAt(i)
                                Dim hi = ChartDataArray.ToDouble(s.Y(i)), lo = ChartDataArray.ToDouble(s.Y1(i))
                                If Not Finite(x) OrElse Not Finite(hi) OrElse Not Finite(lo) Then Continue For
                                Dim a = Map(x, hi), z = Map(x, lo)
                                g.DrawLine(p, a, z)
                                Remember(s, i, a)
                                Dim op = ChartDataArray.ToDouble(s.Y2(i)), cl = ChartDataArray.ToDouble(s.Y3(i))
                                If grp.ChartType = Chart2DTypeEnum.HiLo Then Continue For
                                If grp.ChartType = Chart2DTypeEnum.Candle AndAlso Finite(op) AndAlso Finite(cl) Then
                                    Dim r = RectOf(Offset(Map(x, Math.Max(op, cl)), -halfW), Offset(Map(x, Math.Min(op, cl)), halfW))
                                    g.FillRectangle(If(cl >= op, Brushes.White, b), r) : g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                                Else
                                    If Finite(op) Then Dim q = Map(x, op) : g.DrawLine(p, q, Offset(q, -halfW))
                                    If Finite(cl) Then Dim q = Map(x, cl) : g.DrawLine(p, q, Offset(q, halfW))
                                End If
                            Next
                        End Using
                    Next
                Case Else
                    ' XY plot, step, area and bubble: lines then symbols
                    Dim stack As New Dictionary(Of Integer, Double)
                    For Each s In series
                        Dim pts As New List(Of PointF), idx As New List(Of Integer)
                        For i = 0 To s.Length - 1
                            Dim x = s.XAt(i), y = ChartDataArray.ToDouble(s.Y(i))
                            If Not Finite(x) OrElse Not Finite(y) Then Continue For
                            If grp.Stacked Then y += If(stack.ContainsKey(i), stack(i), 0) : stack(i) = y
                            pts.Add(Map(x, y)) : idx.Add(i)
                        Next
                        If pts.Count = 0 Then Continue For
                        If grp.ChartType = Chart2DTypeEnum.Area AndAlso pts.Count > 1 Then
                            Dim poly As New List(Of PointF)(pts)
                            poly.Add(Map(s.XAt(idx.Last), baseY)) : poly.Add(Map(s.XAt(idx.First), baseY))
                            Using b = Fill(s.FillStyle, s.LineStyle.Color) : g.FillPolygon(b, poly.ToArray) : End Using
                        End If
                        If s.LineStyle.Pattern <> LinePatternEnum.None AndAlso pts.Count > 1 AndAlso grp.ChartType <> Chart2DTypeEnum.Bubble Then
                            Using p = Pen(s.LineStyle, Color.Black)
                                If grp.ChartType = Chart2DTypeEnum.Step Then
                                    Dim st As New List(Of PointF)
                                    For k = 0 To pts.Count - 1
                                        If k > 0 Then st.Add(New PointF(pts(k).X, pts(k - 1).Y))
                                        st.Add(pts(k))
                                    Next
                                    g.DrawLines(p, st.ToArray)
                                ElseIf s.FitType = FitTypeEnum.Spline AndAlso pts.Count > 2 Then
                                    g.DrawCurve(p, pts.ToArray)
                                Else
                                    g.DrawLines(p, pts.ToArray)
                                End If
                            End Using
                        End If
                        For k = 0 To pts.Count - 1
                            Dim size = s.SymbolStyle.Size
                            If grp.ChartType = Chart2DTypeEnum.Bubble Then
                                Dim maxB = series.SelectMany(Function(z) z.Y1.ToDoubles).Where(AddressOf Finite).Select(Function(z1) Math.Abs(z1)).DefaultIfEmpty(1).Max
                                Dim v = ChartDataArray.ToDouble(s.Y1(idx(k)))
                                size = If(Finite(v) AndAlso maxB > 0, CInt(4 + 36 * Math.Sqrt(Math.Abs(v) / maxB)), 8)
                                Using b As New SolidBrush(Color.FromArgb(128, If(s.SymbolStyle.Color.IsEmpty, Color.Blue, s.SymbolStyle.Color)))
                                    g.FillEllipse(b, pts(k).X - size / 2.0F, pts(k).Y - size / 2.0F, size, size)
                                End Using
                            Else
                                DrawSymbol(g, s.SymbolStyle, pts(k), size)
                            End If
                            Remember(s, idx(k), pts(k))
                        Next
                    Next
            End Select
            ' data labels of the group's series
            For Each s In series
                If Not s.DataLabel.Visible OrElse s.DataLabel.Text = "" Then Continue For
                For Each m In m_Points.Where(Function(q) q.Item2 Is s)
                    DrawText(g, FormatLabel(s.DataLabel.Text, s, m.Item3), m.Item1, s.DataLabel.Compass, s.DataLabel.Offset, s.DataLabel.Style)
                Next
            Next
        End Sub
        ''' <summary>Moves a pixel across the X direction (sideways, or up an inverted chart).</summary>
        Private Function Offset(p As PointF, dx As Single) As PointF
            Return If(ChartArea.Inverted, New PointF(p.X, p.Y - dx), New PointF(p.X + dx, p.Y))
        End Function
        Private Function RectOf(a As PointF, b As PointF) As RectangleF
            Return RectangleF.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
        End Function
        Private Sub Remember(s As ChartDataSeries, i As Integer, p As PointF)
            m_Points.Add(Tuple.Create(p, s, i))
        End Sub
        Private Sub DrawNormal(g As Graphics, s As ChartDataSeries, e As Double(), c As Double(), nd As NormalDisplay)
            Dim v = s.Y.ToDoubles.Where(AddressOf Finite).ToList
            If v.Count < 2 Then Return
            Dim m = v.Average, sd = Math.Sqrt(v.Sum(Function(x) (x - m) ^ 2) / (v.Count - 1))
            If sd <= 0 Then Return
            Dim scale = c.Sum * (e(1) - e(0))
            Dim pts = Enumerable.Range(0, 101).Select(Function(k)
                                                          Dim x = m_X0 + (m_X1 - m_X0) * k / 100
                                                          Return Map(x, scale * Math.Exp(-((x - m) / sd) ^ 2 / 2) / (sd * Math.Sqrt(2 * Math.PI)))
                                                      End Function).ToList
            Dim poly As New List(Of PointF)(pts) From {Map(m_X1, 0), Map(m_X0, 0)}
            Using b = Fill(nd.FillStyle, Color.Yellow), p = Pen(nd.LineStyle, Color.DarkGoldenrod)
                g.FillPolygon(b, poly.ToArray) : g.DrawLines(p, pts.ToArray)
            End Using
        End Sub
        Private Shared Sub DrawSymbol(g As Graphics, st As SymbolStyle, p As PointF, size As Integer)
            If st.Shape = SymbolShapeEnum.None OrElse size <= 0 Then Return
            Dim c = If(st.Color.IsEmpty, Color.Black, st.Color), h = size / 2.0F
            Using b As New SolidBrush(c), pen As New Pen(If(st.OutlineColor.IsEmpty, c, st.OutlineColor))
                Select Case st.Shape
                    Case SymbolShapeEnum.Dot, SymbolShapeEnum.Circle : g.FillEllipse(b, p.X - h, p.Y - h, size, size)
                    Case SymbolShapeEnum.Box, SymbolShapeEnum.Square : g.FillRectangle(b, p.X - h, p.Y - h, size, size)
                    Case SymbolShapeEnum.Tri : g.FillPolygon(b, {New PointF(p.X, p.Y - h), New PointF(p.X + h, p.Y + h), New PointF(p.X - h, p.Y + h)})
                    Case SymbolShapeEnum.InvertedTri : g.FillPolygon(b, {New PointF(p.X, p.Y + h), New PointF(p.X + h, p.Y - h), New PointF(p.X - h, p.Y - h)})
                    Case SymbolShapeEnum.Diamond : g.FillPolygon(b, {New PointF(p.X, p.Y - h), New PointF(p.X + h, p.Y), New PointF(p.X, p.Y + h), New PointF(p.X - h, p.Y)})
                    Case SymbolShapeEnum.HorizontalLine : g.DrawLine(pen, p.X - h, p.Y, p.X + h, p.Y)
                    Case SymbolShapeEnum.VerticalLine : g.DrawLine(pen, p.X, p.Y - h, p.X, p.Y + h)
                    Case SymbolShapeEnum.Cross : g.DrawLine(pen, p.X - h, p.Y, p.X + h, p.Y) : g.DrawLine(pen, p.X, p.Y - h, p.X, p.Y + h)
                    Case SymbolShapeEnum.Star
                        g.DrawLine(pen, p.X - h, p.Y, p.X + h, p.Y) : g.DrawLine(pen, p.X, p.Y - h, p.X, p.Y + h)
                        g.DrawLine(pen, p.X - h, p.Y - h, p.X + h, p.Y + h) : g.DrawLine(pen, p.X - h, p.Y + h, p.X + h, p.Y - h)
                End Select
            End Using
        End Sub

        ''' <summary>Replaces {#XVAL}, {#YVAL}, {#Y1VAL} ... {#Y3VAL}, {#TEXT} and {#SERIESLABEL} (with an optional :format).</summary>
        Private Shared Function FormatLabel(t As String, s As ChartDataSeries, i As Integer) As String
            Return System.Text.RegularExpressions.Regex.Replace(t, "\{#(\w+)(?::([^}]*))?\}",
                Function(m)
                    Dim key = m.Groups(1).Value.ToUpperInvariant, fmt = m.Groups(2).Value
                    Dim v As Object = Nothing
                    Select Case key
                        Case "XVAL" : v = If(i < s.X.Length, s.X(i), CObj(i + 1))
                        Case "YVAL" : v = s.Y(i)
                        Case "Y1VAL" : v = s.Y1(i)
                        Case "Y2VAL" : v = s.Y2(i)
                        Case "Y3VAL" : v = s.Y3(i)
                        Case "TEXT", "SERIESLABEL" : Return s.Label
                        Case "POINTINDEX" : Return i.ToString
                        Case Else : Return m.Value
                    End Select
                    If v Is Nothing Then Return ""
                    Dim d = ChartDataArray.ToDouble(v)
                    If fmt <> "" AndAlso Finite(d) Then Return d.ToString(fmt)
                    Return If(Finite(d) AndAlso Not TypeOf v Is String, Math.Round(d, 6).ToString, v.ToString)
                End Function)
        End Function
        Private Sub DrawText(g As Graphics, text As String, p As PointF, c As LabelCompassEnum, offset As Integer, st As Style)
            If text = "" Then Return
            Dim f = If(st?.Font, Font)
            Dim sz = g.MeasureString(text, f), o = offset + 2
            Dim x = p.X - sz.Width / 2, y = p.Y - sz.Height / 2
            Select Case c
                Case LabelCompassEnum.North, LabelCompassEnum.Auto : y = p.Y - sz.Height - o
                Case LabelCompassEnum.South : y = p.Y + o
                Case LabelCompassEnum.East, LabelCompassEnum.Near : x = p.X + o
                Case LabelCompassEnum.West : x = p.X - sz.Width - o
                Case LabelCompassEnum.NorthEast : x = p.X + o : y = p.Y - sz.Height - o
                Case LabelCompassEnum.NorthWest : x = p.X - sz.Width - o : y = p.Y - sz.Height - o
                Case LabelCompassEnum.SouthEast : x = p.X + o : y = p.Y + o
                Case LabelCompassEnum.SouthWest : x = p.X - sz.Width - o : y = p.Y + o
            End Select
            If st IsNot Nothing AndAlso st.BackColor.A > 0 Then Using b As New SolidBrush(st.BackColor) : g.FillRectangle(b, x, y, sz.Width, sz.Height) : End Using
            Using b As New SolidBrush(If(st Is Nothing, Color.Black, st.ForeColor))
                g.DrawString(text, f, b, x, y)
            End Using
        End Sub
        ''' <summary>Chart labels, at a series point (DataIndex), at a point's X and a given Y (DataIndexY),
        ''' at data coordinates or at pixel coordinates.</summary>
        Private Sub DrawChartLabels(g As Graphics)
            For Each l In ChartLabels.LabelsCollection
                If Not l.Visible OrElse l.Text = "" Then Continue For
                Dim d = l.AttachMethodData, p As PointF
                Select Case l.AttachMethod
                    Case AttachMethodEnum.Coordinate
                        p = New PointF(CSng(d.X), CSng(d.Y))
                    Case AttachMethodEnum.DataCoordinate
                        p = Map(d.X, d.Y)
                    Case Else
                        Dim grp = ChartGroups(d.GroupIndex).ChartData.SeriesList
                        If d.SeriesIndex < 0 OrElse d.SeriesIndex >= grp.Count Then Continue For
                        Dim s = grp(d.SeriesIndex)
                        Dim m = m_Points.FirstOrDefault(Function(q) q.Item2 Is s AndAlso q.Item3 = d.PointIndex)
                        If l.AttachMethod = AttachMethodEnum.DataIndexY Then
                            p = Map(s.XAt(d.PointIndex), d.Y)
                        ElseIf m IsNot Nothing Then
                            p = m.Item1
                        Else
                            p = Map(s.XAt(d.PointIndex), ChartDataArray.ToDouble(s.Y(d.PointIndex)))
                        End If
                End Select
                DrawText(g, l.Text, p, l.Compass, l.Offset, l.Style)
            Next
        End Sub

        Private Sub DrawPie(g As Graphics, area As RectangleF)
            Dim grp = ChartGroups.Group0
            Dim series = Shown(grp).ToList
            Dim vals = series.Select(Function(s) s.Y.ToDoubles.Where(AddressOf Finite).Sum).ToList
            Dim tot = vals.Where(Function(v) v > 0).Sum
            Dim d = Math.Min(area.Width, area.Height) - 20 - 2 * series.Select(Function(s) s.Offset).DefaultIfEmpty(0).Max
            If d <= 0 Then Return
            Dim rc As New RectangleF(area.Left + (area.Width - d) / 2, area.Top + (area.Height - d) / 2, d, d)
            If tot <= 0 Then g.DrawEllipse(Pens.Gray, rc) : Return
            Dim a = -90.0F
            For k = 0 To series.Count - 1
                If vals(k) <= 0 Then Continue For
                Dim sw = CSng(360 * vals(k) / tot)
                Dim mid = (a + sw / 2) * Math.PI / 180
                ' a series' Offset pulls its slice out from the centre
                Dim sr = RectangleF.Inflate(rc, 0, 0)
                sr.Offset(CSng(Math.Cos(mid) * series(k).Offset), CSng(Math.Sin(mid) * series(k).Offset))
                Using b = Fill(series(k).FillStyle, series(k).LineStyle.Color)
                    g.FillPie(b, sr.X, sr.Y, sr.Width, sr.Height, a, sw)
                End Using
                g.DrawPie(Pens.White, sr.X, sr.Y, sr.Width, sr.Height, a, sw)
                Dim p As New PointF(CSng(sr.X + d / 2 + Math.Cos(mid) * d / 3), CSng(sr.Y + d / 2 + Math.Sin(mid) * d / 3))
                Remember(series(k), 0, p)
                If series(k).DataLabel.Visible Then DrawText(g, FormatLabel(series(k).DataLabel.Text, series(k), 0), p, LabelCompassEnum.Center, 0, series(k).DataLabel.Style)
                a += sw
            Next
            If grp.Pie.InnerRadius > 0 Then
                Dim ir = d * grp.Pie.InnerRadius / 100.0F
                g.FillEllipse(Brushes.White, rc.X + (d - ir) / 2, rc.Y + (d - ir) / 2, ir, ir)
            End If
        End Sub

        ''' <summary>Polar (X is the angle) and radar (points spread round the circle, one spoke each) charts.</summary>
        Private Sub DrawCircular(g As Graphics, area As RectangleF)
            Dim grp = ChartGroups.Group0, radar = grp.ChartType = Chart2DTypeEnum.Radar
            Dim series = Shown(grp).ToList
            Dim maxR = Math.Max(0.000001, series.SelectMany(Function(s) s.Y.ToDoubles).Where(AddressOf Finite).Select(Function(v) Math.Abs(v)).DefaultIfEmpty(1).Max)
            Dim ay = ChartArea.AxisY
            Dim stp = NiceStep(maxR, 5)
            maxR = Math.Ceiling(maxR / stp) * stp
            If Not ay.AutoMax AndAlso ay.Max > 0 Then maxR = ay.Max
            Dim rad = Math.Min(area.Width, area.Height) / 2 - 24
            If rad <= 5 Then Return
            Dim c As New PointF(area.Left + area.Width / 2, area.Top + area.Height / 2)
            Dim n = If(radar, series.Select(Function(s) s.Length).DefaultIfEmpty(0).Max, 12)
            Dim circ = If(radar, grp.Radar, grp.Polar)
            Dim ang = Function(i As Integer, x As Double) As Double
                          If radar Then Return -Math.PI / 2 + 2 * Math.PI * i / Math.Max(1, n)
                          Return -(If(circ.Degrees, x * Math.PI / 180, x)) + 0
                      End Function
            Dim pt = Function(a As Double, r As Double) New PointF(CSng(c.X + Math.Cos(a) * rad * r / maxR), CSng(c.Y + Math.Sin(a) * rad * r / maxR))
            Using gp As New Pen(Color.LightGray)
                Dim r0 = stp
                While r0 <= maxR + stp * 0.0001
                    If radar Then
                        Dim ring = Enumerable.Range(0, Math.Max(3, n)).Select(Function(i) pt(ang(i, 0), r0)).ToArray
                        g.DrawPolygon(gp, ring)
                    Else
                        Dim rr = CSng(rad * r0 / maxR) : g.DrawEllipse(gp, c.X - rr, c.Y - rr, 2 * rr, 2 * rr)
                    End If
                    g.DrawString(Math.Round(r0, 8).ToString, Font, Brushes.Gray, c.X + 2, c.Y - CSng(rad * r0 / maxR))
                    r0 += stp
                End While
                For i = 0 To If(radar, n - 1, 11)
                    Dim a = If(radar, ang(i, 0), -i * Math.PI / 6)
                    g.DrawLine(gp, c, pt(a, maxR))
                    Dim lbl = If(radar, If(ChartArea.AxisX.ValueLabels.Count > i, ChartArea.AxisX.ValueLabels(i).Text, (i + 1).ToString), If(circ.Degrees, (i * 30).ToString & "°", Math.Round(i * Math.PI / 6, 2).ToString))
                    Dim q = pt(a, maxR * 1.08), sz = g.MeasureString(lbl, Font)
                    g.DrawString(lbl, Font, Brushes.Black, q.X - sz.Width / 2, q.Y - sz.Height / 2)
                Next
            End Using
            For Each s In series
                Dim pts As New List(Of PointF)
                For i = 0 To s.Length - 1
                    Dim y = ChartDataArray.ToDouble(s.Y(i))
                    If Not Finite(y) Then Continue For
                    Dim p = pt(ang(i, s.XAt(i)), y)
                    pts.Add(p) : Remember(s, i, p)
                Next
                If pts.Count = 0 Then Continue For
                If s.LineStyle.Pattern <> LinePatternEnum.None AndAlso pts.Count > 1 Then
                    Using p = Pen(s.LineStyle, Color.Black)
                        If radar Then g.DrawPolygon(p, pts.ToArray) Else g.DrawLines(p, pts.ToArray)
                        If radar AndAlso circ.Filled AndAlso pts.Count > 2 Then
                            Using b As New SolidBrush(Color.FromArgb(64, p.Color)) : g.FillPolygon(b, pts.ToArray) : End Using
                        End If
                    End Using
                End If
                For Each p In pts : DrawSymbol(g, s.SymbolStyle, p, s.SymbolStyle.Size) : Next
            Next
        End Sub

        ''' <summary>Shows the tooltip text of the series point under the mouse.</summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not ToolTip.Enabled Then Return
            Dim hit = m_Points.Where(Function(q) Math.Abs(q.Item1.X - e.X) <= 6 AndAlso Math.Abs(q.Item1.Y - e.Y) <= 6).FirstOrDefault
            Dim t = If(hit Is Nothing, "", FormatLabel(If(hit.Item2.TooltipText <> "", hit.Item2.TooltipText, hit.Item2.Label & ": {#YVAL}"), hit.Item2, hit.Item3))
            If m_Tip.GetToolTip(Me) <> t Then m_Tip.SetToolTip(Me, t)
        End Sub
    End Class
End Namespace
