' Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart (the MS Chart control; Mono ships only an empty
' shell of it that throws from BeginInit). A plain control holding chart areas, series and legends, which draws the
' first chart area simply: strip lines, grid with axis labels, series as lines, columns or point markers, point
' labels and a legend row. HitTest, SaveImage and Printing (a PrintDocument preview) work on the same drawing.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        ' Any change to chart data counts up; each chart redraws when it has not drawn the latest state.
        Private Shared _version As Integer
        Private _drawnVersion As Integer = -1
        Private ReadOnly _timer As New Timer With {.Interval = 150}
        Private _printing As PrintingManager

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Series As New ChartNamedElementCollection(Of Global.System.Windows.Forms.DataVisualization.Charting.Series)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)

        ''' <summary>Raised by the real control when the user zooms; the stand-in has no user zoom.</summary>
        Public Event AxisViewChanged As EventHandler(Of ViewEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            AddHandler _timer.Tick, Sub()
                                        If _drawnVersion <> _version Then Invalidate()
                                    End Sub
            _timer.Start()
        End Sub

        Friend Shared Sub Touch()
            _version += 1
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Printing As PrintingManager
            Get
                If _printing Is Nothing Then _printing = New PrintingManager(Me)
                Return _printing
            End Get
        End Property

        Public Sub SaveImage(imageFileName As String, format As ChartImageFormat)
            Using bmp = ToBitmap()
                ' Any format other than Bmp or Png is written as JPEG in this stub, while the real
                ' control saves Gif, Tiff and the EMF formats in the format asked for.
                Dim f = Imaging.ImageFormat.Jpeg
                If format = ChartImageFormat.Bmp Then f = Imaging.ImageFormat.Bmp
                If format = ChartImageFormat.Png Then f = Imaging.ImageFormat.Png
                bmp.Save(imageFileName, f)
            End Using
        End Sub

        Friend Function ToBitmap() As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g = Graphics.FromImage(bmp)
                Render(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        ''' <summary>The point drawn nearest (x, y) within its marker, the last drawn series first.</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim result As New HitTestResult
            ' Only the plotting area and data points are reported here, while the real control's
            ' HitTest also returns axes, axis labels, gridlines, titles and legend items.
            If ChartAreas.Count = 0 Then Return result
            Dim l = New PlotLayout(Me, ClientRectangle)
            If Not l.Plot.Contains(x, y) Then Return result
            result.ChartArea = ChartAreas(0)
            result.ChartElementType = ChartElementType.PlottingArea
            For s = Series.Count - 1 To 0 Step -1
                Dim ser = Series(s)
                For i = 0 To ser.Points.Count - 1
                    Dim dp = ser.Points(i)
                    Dim p = l.Map(dp.XValue, dp.YValues(0))
                    Dim reach = Math.Max(4, dp.MarkerSizeSet.GetValueOrDefault(ser.MarkerSize) / 2 + 1)
                    If Math.Abs(p.X - x) <= reach AndAlso Math.Abs(p.Y - y) <= reach Then
                        result.ChartElementType = ChartElementType.DataPoint
                        result.Series = ser
                        result.PointIndex = i
                        Return result
                    End If
                Next
            Next
            Return result
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            _drawnVersion = _version
            Render(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                _timer.Dispose()
                If _printing IsNot Nothing Then _printing.Document.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        ' Plot rectangle and axis ranges of the first chart area, shared by drawing and HitTest.
        Private Class PlotLayout
            Public Plot As Rectangle
            Public XMin, XMax, YMin, YMax As Double
            Public XIsDate As Boolean
            Public YReversed As Boolean

            Public Sub New(c As Chart, bounds As Rectangle)
                Dim area = c.ChartAreas(0)
                Dim legendH = If(c.Legends.Count > 0, 22, 0)
                Dim left = If(area.AxisY.LabelStyle.Enabled, 55, 10)
                ' The X axis lies at the Y minimum, so with a reversed Y axis its labels are on top.
                YReversed = area.AxisY.IsReversed
                Dim band = If(area.AxisX.LabelStyle.Enabled, If(area.AxisX.LabelStyle.IsStaggered, 40, 25), 8)
                Dim top = If(YReversed, band, 10)
                Dim bottom = If(YReversed, 8, band)
                Plot = New Rectangle(bounds.Left + left, bounds.Top + top, Math.Max(1, bounds.Width - left - 15), Math.Max(1, bounds.Height - top - bottom - legendH))
                XIsDate = area.AxisX.IntervalType = DateTimeIntervalType.Days OrElse area.AxisX.IntervalType = DateTimeIntervalType.Hours

                Dim xs As New List(Of Double), ys As New List(Of Double)
                Dim hasColumns As Boolean
                For Each s In c.Series
                    If s.ChartType = SeriesChartType.Column AndAlso s.Points.Count > 0 Then hasColumns = True
                    For Each dp In s.Points
                        xs.Add(dp.XValue)
                        ys.Add(dp.YValues(0))
                        If dp.XIsDate Then XIsDate = True
                    Next
                Next
                Dim pad = If(hasColumns, 1.0, If(xs.Count > 0, (xs.Max - xs.Min) * 0.02, 0))
                XMin = If(Double.IsNaN(area.AxisX.Minimum), If(xs.Count > 0, xs.Min - pad, 0), area.AxisX.Minimum)
                XMax = If(Double.IsNaN(area.AxisX.Maximum), If(xs.Count > 0, xs.Max + pad, 1), area.AxisX.Maximum)
                If XMax <= XMin Then XMax = XMin + 1
                YMin = area.AxisY.Minimum
                YMax = area.AxisY.Maximum
                If Double.IsNaN(YMin) OrElse Double.IsNaN(YMax) Then
                    Dim lo = If(ys.Count > 0, Math.Min(0, ys.Min), 0)
                    Dim hi = If(ys.Count > 0, ys.Max, 1)
                    If hi <= lo Then hi = lo + 1
                    Dim st = NiceStep(hi - lo, 8, False)
                    If Double.IsNaN(YMin) Then YMin = Math.Floor(lo / st) * st
                    If Double.IsNaN(YMax) Then YMax = Math.Ceiling(hi / st + 0.01) * st
                End If
                If YMax <= YMin Then YMax = YMin + 1
            End Sub

            Public Function MapX(x As Double) As Single
                Return Clamp(Plot.Left + (x - XMin) / (XMax - XMin) * Plot.Width)
            End Function

            Public Function MapY(y As Double) As Single
                Dim f = (y - YMin) / (YMax - YMin)
                Return Clamp(If(YReversed, Plot.Top + f * Plot.Height, Plot.Bottom - f * Plot.Height))
            End Function

            Public Function Map(x As Double, y As Double) As PointF
                Return New PointF(MapX(x), MapY(y))
            End Function

            Private Shared Function Clamp(v As Double) As Single
                Return CSng(Math.Max(-100000, Math.Min(100000, v)))
            End Function
        End Class

        ' A step of 1, 2 or 5 times a power of ten giving at most maxCount intervals; whole days on a date axis.
        Private Shared Function NiceStep(range As Double, maxCount As Double, wholeDays As Boolean) As Double
            Dim raw = range / Math.Max(1, maxCount)
            Dim mag = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim st = mag * 10
            For Each m In {1, 2, 5}
                If m * mag >= raw Then
                    st = m * mag
                    Exit For
                End If
            Next
            Return If(wholeDays, Math.Max(1, Math.Round(st)), st)
        End Function

        ' The grid's own interval and offset when set (and not finer than a line every few pixels), else a nice step.
        Private Shared Function GridStep(grid As Grid, range As Double, maxCount As Double, wholeDays As Boolean, ByRef offset As Double) As Double
            offset = 0
            If grid.Interval > 0 AndAlso range / grid.Interval <= maxCount * 10 Then
                offset = grid.IntervalOffset
                Return grid.Interval
            End If
            Return NiceStep(range, maxCount, wholeDays)
        End Function

        Private Shared Function PenOf(clr As Color, width As Single, dash As ChartDashStyle) As Pen
            Dim p As New Pen(clr, Math.Max(1, width))
            ' ChartDashStyle.Dash and DashDotDot draw a solid line in this stub, whereas the real
            ' control dashes them.
            If dash = ChartDashStyle.Dot Then p.DashStyle = DashStyle.Dot
            If dash = ChartDashStyle.DashDot Then p.DashStyle = DashStyle.DashDot
            Return p
        End Function

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple, Color.Sienna, Color.HotPink, Color.Gray, Color.Olive, Color.DarkCyan}

        Private Sub Render(g As Graphics, bounds As Rectangle)
            g.Clear(BackColor)
            If ChartAreas.Count = 0 Then Return
            ' Only the first chart area is drawn here, while the real control draws every area in
            ' ChartAreas.
            Dim area = ChartAreas(0)
            Dim l As New PlotLayout(Me, bounds)
            Dim plot = l.Plot
            g.SmoothingMode = SmoothingMode.AntiAlias

            ' Strip lines (bands across the plot)
            g.SetClip(plot)
            For Each sl In area.AxisX.StripLines
                Using b As New SolidBrush(sl.BackColor)
                    Dim x1 = l.MapX(sl.IntervalOffset), x2 = l.MapX(sl.IntervalOffset + sl.StripWidth)
                    g.FillRectangle(b, Math.Min(x1, x2), plot.Top, Math.Max(1, Math.Abs(x2 - x1)), plot.Height)
                End Using
            Next
            For Each sl In area.AxisY.StripLines
                Using b As New SolidBrush(sl.BackColor)
                    Dim y1 = l.MapY(sl.IntervalOffset), y2 = l.MapY(sl.IntervalOffset + sl.StripWidth)
                    g.FillRectangle(b, plot.Left, Math.Min(y1, y2), plot.Width, Math.Max(1, Math.Abs(y2 - y1)))
                End Using
            Next
            g.ResetClip()

            ' Grid and axis labels
            Dim off As Double
            Dim st = GridStep(area.AxisX.MajorGrid, l.XMax - l.XMin, plot.Width / 90, l.XIsDate, off)
            Dim n = 0
            Dim v = Math.Ceiling((l.XMin - off) / st) * st + off
            Do While v <= l.XMax
                Dim x = l.MapX(v)
                If area.AxisX.MajorGrid.Enabled Then
                    Using p = PenOf(area.AxisX.MajorGrid.LineColor, area.AxisX.MajorGrid.LineWidth, area.AxisX.MajorGrid.LineDashStyle)
                        g.DrawLine(p, x, plot.Top, x, plot.Bottom)
                    End Using
                End If
                If area.AxisX.LabelStyle.Enabled Then
                    Dim fmt = area.AxisX.LabelStyle.Format
                    Dim text = If(l.XIsDate AndAlso Math.Abs(v) < 2958465, Date.FromOADate(v).ToString(If(fmt = "", "dd.MM.yy", fmt)), v.ToString(fmt))
                    Dim w = g.MeasureString(text, Font).Width
                    Dim row = If(area.AxisX.LabelStyle.IsStaggered AndAlso n Mod 2 = 1, 15, 0)
                    Dim rowY = If(l.YReversed, plot.Top - 3 - Font.Height - row, plot.Bottom + 3 + row)
                    g.DrawString(text, Font, Brushes.Black, x - w / 2, rowY)
                End If
                n += 1
                v += st
            Loop
            st = GridStep(area.AxisY.MajorGrid, l.YMax - l.YMin, plot.Height / 30, False, off)
            v = Math.Ceiling((l.YMin - off) / st) * st + off
            Do While v <= l.YMax
                Dim y = l.MapY(v)
                If area.AxisY.MajorGrid.Enabled Then
                    Using p = PenOf(area.AxisY.MajorGrid.LineColor, area.AxisY.MajorGrid.LineWidth, area.AxisY.MajorGrid.LineDashStyle)
                        g.DrawLine(p, plot.Left, y, plot.Right, y)
                    End Using
                End If
                If area.AxisY.LabelStyle.Enabled Then
                    Dim text = v.ToString(area.AxisY.LabelStyle.Format)
                    Dim sz = g.MeasureString(text, Font)
                    g.DrawString(text, Font, Brushes.Black, plot.Left - sz.Width - 3, y - sz.Height / 2)
                End If
                v += st
            Loop
            g.DrawRectangle(Pens.Black, plot)

            ' Series
            g.SetClip(plot)
            ' Columns share the width of one X unit (a day), side by side per column series
            Dim colW = Math.Max(2.0F, Math.Min(plot.Width / 10.0F, Math.Abs(l.MapX(l.XMin + 1) - l.MapX(l.XMin))))
            Dim columns = Series.Where(Function(q) q.ChartType = SeriesChartType.Column AndAlso q.Points.Count > 0).ToList
            For si = 0 To Series.Count - 1
                Dim s = Series(si)
                Dim clr = If(s.Color.IsEmpty, Palette(si Mod Palette.Length), s.Color)
                Dim pts = s.Points.Select(Function(dp) l.Map(dp.XValue, dp.YValues(0))).ToArray
                ' Only Line, Column and Point series get their shape in this stub. Other chart
                ' types such as Bar, Area or Pie show just the markers and labels that are set,
                ' unlike the real control.
                If s.ChartType = SeriesChartType.Line AndAlso pts.Length > 1 Then
                    Using p = PenOf(clr, s.BorderWidth, s.BorderDashStyle)
                        g.DrawLines(p, pts)
                    End Using
                ElseIf s.ChartType = SeriesChartType.Column Then
                    Dim baseY = l.MapY(Math.Max(l.YMin, Math.Min(l.YMax, 0)))
                    Dim w = colW * 0.8F / columns.Count
                    Dim left = -colW * 0.4F + columns.IndexOf(s) * w
                    For i = 0 To pts.Length - 1
                        Using b As New SolidBrush(If(s.Points(i).Color.IsEmpty, clr, s.Points(i).Color))
                            g.FillRectangle(b, pts(i).X + left, Math.Min(pts(i).Y, baseY), w, Math.Abs(baseY - pts(i).Y))
                        End Using
                    Next
                End If
                For i = 0 To pts.Length - 1
                    Dim dp = s.Points(i)
                    Dim ms = If(dp.MarkerStyleSet.HasValue, dp.MarkerStyle, s.MarkerStyle)
                    If ms = MarkerStyle.None AndAlso s.ChartType = SeriesChartType.Point Then ms = MarkerStyle.Circle
                    If ms <> MarkerStyle.None Then DrawMarker(g, ms, pts(i), dp.MarkerSizeSet.GetValueOrDefault(s.MarkerSize), FirstSet(dp.MarkerColor, dp.Color, s.MarkerColor, clr), FirstSet(dp.BorderColor, s.MarkerBorderColor))
                    Dim label = If(dp.Label <> "", dp.Label, s.Label)
                    If label = "" AndAlso s.IsValueShownAsLabel Then label = "#VAL"
                    ' Only #VAL is expanded in this stub, while the real control also expands
                    ' keywords such as #VALX and #SERIESNAME. Here #VALX turns into the Y value
                    ' followed by an X.
                    label = label.Replace("#VAL", dp.YValues(0).ToString)
                    If label <> "" AndAlso s.LabelForeColor.A > 0 Then
                        ' Above right of the point, moved left or below where it would leave the plot
                        Dim sz = g.MeasureString(label, Font)
                        Dim lx = pts(i).X + 3, ly = pts(i).Y - sz.Height - 2
                        If lx + sz.Width > plot.Right Then lx = Math.Max(plot.Left, pts(i).X - 3 - sz.Width)
                        If ly < plot.Top Then ly = pts(i).Y + 2
                        Using b As New SolidBrush(s.LabelForeColor)
                            g.DrawString(label, Font, b, lx, ly)
                        End Using
                    End If
                Next
            Next
            g.ResetClip()

            ' Legend: one row of the series' names along the bottom
            If Legends.Count > 0 Then
                ' Every series is listed in one row at the bottom, whatever the legend's settings.
                ' A real legend docks right by default and skips series whose IsVisibleInLegend is
                ' False.
                Dim x = CSng(plot.Left), y = bounds.Bottom - 18
                For si = 0 To Series.Count - 1
                    Dim s = Series(si)
                    Using b As New SolidBrush(If(s.Color.IsEmpty, Palette(si Mod Palette.Length), s.Color))
                        g.FillRectangle(b, x, y + 3, 10, 10)
                    End Using
                    g.DrawString(s.Name, Font, Brushes.Black, x + 13, y)
                    x += 13 + g.MeasureString(s.Name, Font).Width + 12
                Next
            End If
        End Sub

        Private Shared Function FirstSet(ParamArray colors As Color()) As Color
            For Each c In colors
                If Not c.IsEmpty Then Return c
            Next
            Return Color.Empty
        End Function

        Private Shared Sub DrawMarker(g As Graphics, style As MarkerStyle, p As PointF, size As Integer, fill As Color, border As Color)
            Dim h = Math.Max(1, size) / 2.0F
            Using b As New SolidBrush(fill)
                ' Diamond, Cross and the Star styles fill nothing in this stub and get at most a
                ' square outline, unlike the real control, which draws those shapes.
                Select Case style
                    Case MarkerStyle.Square
                        g.FillRectangle(b, p.X - h, p.Y - h, 2 * h, 2 * h)
                    Case MarkerStyle.Circle
                        g.FillEllipse(b, p.X - h, p.Y - h, 2 * h, 2 * h)
                    Case MarkerStyle.Triangle
                        Dim tri = {New PointF(p.X, p.Y - h), New PointF(p.X + h, p.Y + h), New PointF(p.X - h, p.Y + h)}
                        g.FillPolygon(b, tri)
                        If Not border.IsEmpty Then
                            Using pen As New Pen(border)
                                g.DrawPolygon(pen, tri)
                            End Using
                        End If
                        Return
                End Select
            End Using
            If Not border.IsEmpty Then
                Using pen As New Pen(border)
                    If style = MarkerStyle.Circle Then g.DrawEllipse(pen, p.X - h, p.Y - h, 2 * h, 2 * h) Else g.DrawRectangle(pen, p.X - h, p.Y - h, 2 * h, 2 * h)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>Chart.Printing: page setup and print preview of a PrintDocument that prints the chart's picture.</summary>
    Public Class PrintingManager
        Private ReadOnly _chart As Chart
        Friend ReadOnly Document As New PrintDocument

        Friend Sub New(chart As Chart)
            _chart = chart
            AddHandler Document.PrintPage, AddressOf PrintPage
        End Sub

        Public Sub PageSetup()
            Using dlg As New PageSetupDialog With {.Document = Document}
                dlg.ShowDialog(_chart)
            End Using
        End Sub

        Public Sub PrintPreview()
            Using dlg As New PrintPreviewDialog With {.Document = Document}
                dlg.ShowDialog(_chart)
            End Using
        End Sub

        ' The chart's picture, scaled to fit the page margins with its proportions kept.
        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Using bmp = _chart.ToBitmap()
                Dim m = e.MarginBounds
                Dim f = Math.Min(m.Width / bmp.Width, m.Height / bmp.Height)
                e.Graphics.DrawImage(bmp, m.Left, m.Top, CSng(bmp.Width * f), CSng(bmp.Height * f))
            End Using
            e.HasMorePages = False
        End Sub
    End Class

End Namespace
