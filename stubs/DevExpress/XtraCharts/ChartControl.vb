' Replaces DevExpress (DevExpress.XtraCharts.ChartControl) for this program: the chart control,
' drawing its series with GDI+ (Gantt range bars or a pie), raising ObjectHotTracked as the mouse
' moves over another bar and CustomDrawSeriesPoint before each point is painted.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Namespace DevExpress.XtraCharts

    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Public Event ObjectHotTracked As HotTrackEventHandler
        Public Event CustomDrawSeriesPoint As CustomDrawSeriesPointEventHandler

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(79, 129, 189), Color.FromArgb(192, 80, 77), Color.FromArgb(155, 187, 89), Color.FromArgb(128, 100, 162), Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70), Color.FromArgb(44, 77, 117), Color.FromArgb(119, 44, 42)}

        Private mDiagram As Diagram
        Private ReadOnly mHits As New List(Of Tuple(Of Func(Of Point, Boolean), Series, SeriesPoint))
        Private mHot As Tuple(Of Series, SeriesPoint)

        Public Sub New()
            mSeries = New SeriesCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Private ReadOnly mSeries As SeriesCollection
        Public ReadOnly Property Series As SeriesCollection
            Get
                Return mSeries
            End Get
        End Property

        Public Property SeriesSerializable As Series()
            Get
                Return mSeries.ToArray()
            End Get
            Set(ByVal value As Series())
                mSeries.Clear()
                If value IsNot Nothing Then mSeries.AddRange(value)
            End Set
        End Property

        ''' <summary>
        ''' SeriesTemplate is never read in this stub, so no series come from it; in DevExpress it
        ''' shapes the series generated from bound data.
        ''' </summary>
        Public ReadOnly Property SeriesTemplate As New SeriesTemplate
        Public ReadOnly Property FillStyle As New FillStyle
        Public ReadOnly Property BorderOptions As New BorderOptions
        Public ReadOnly Property Legend As New Legend
        ''' <summary>
        ''' AppearanceName and PaletteName are stored but never read: colours always come from the
        ''' fixed Palette here, whereas DevExpress picks colours from the named appearance and
        ''' palette.
        ''' </summary>
        Public Property AppearanceName As String = ""
        Public Property PaletteName As String = ""

        ''' <summary>The diagram; its kind follows the first series' view (Gantt or pie).</summary>
        Public Property Diagram As Diagram
            Get
                Dim pie As Boolean = mSeries.Count > 0 AndAlso TypeOf mSeries(0).View Is Pie3DSeriesView
                If pie AndAlso Not TypeOf mDiagram Is SimpleDiagram3D Then mDiagram = New SimpleDiagram3D
                If Not pie AndAlso mSeries.Count > 0 AndAlso Not TypeOf mDiagram Is GanttDiagram Then mDiagram = New GanttDiagram
                If mDiagram Is Nothing Then mDiagram = New GanttDiagram
                Return mDiagram
            End Get
            Set(ByVal value As Diagram)
                mDiagram = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Public Sub ExportToImage(ByVal stream As Stream, ByVal format As ImageFormat)
            Using bmp As Bitmap = Render()
                bmp.Save(stream, format)
            End Using
        End Sub

        Public Sub ExportToImage(ByVal fileName As String, ByVal format As ImageFormat)
            Using bmp As Bitmap = Render()
                bmp.Save(fileName, format)
            End Using
        End Sub

        Private Function Render() As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g As Graphics = Graphics.FromImage(bmp)
                PaintChart(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            PaintChart(e.Graphics, ClientRectangle)
            MyBase.OnPaint(e)
        End Sub

        Public Function CalcHitInfo(ByVal p As Point) As ChartHitInfo
            For i As Integer = mHits.Count - 1 To 0 Step -1
                If mHits(i).Item1(p) Then Return New ChartHitInfo(mHits(i).Item2, mHits(i).Item2, mHits(i).Item3)
            Next
            Return New ChartHitInfo(Diagram, Nothing, Nothing)
        End Function

        Public Function CalcHitInfo(ByVal x As Integer, ByVal y As Integer) As ChartHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hit As ChartHitInfo = CalcHitInfo(e.Location)
            Dim key As Tuple(Of Series, SeriesPoint) = If(hit.Series Is Nothing, Nothing, Tuple.Create(hit.Series, hit.SeriesPoint))
            If Equals(key, mHot) Then Return
            mHot = key
            RaiseEvent ObjectHotTracked(Me, New HotTrackEventArgs(hit))
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            mHot = Nothing
        End Sub

        Private Function SeriesColor(ByVal s As Series, ByVal index As Integer) As Color
            If s.View IsNot Nothing AndAlso Not s.View.Color.IsEmpty Then Return s.View.Color
            Return Palette(index Mod Palette.Length)
        End Function

        ''' <summary>The colour a point is painted in, after CustomDrawSeriesPoint.</summary>
        Private Function PointColor(ByVal s As Series, ByVal p As SeriesPoint, ByVal start As Color) As Color
            Dim opts As New DrawOptions With {.Color = start}
            RaiseEvent CustomDrawSeriesPoint(Me, New CustomDrawSeriesPointEventArgs(s, p, opts))
            Return opts.Color
        End Function

        Private Sub PaintChart(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            mHits.Clear()
            Using b As Brush = FillStyle.CreateBrush(BackColor, bounds)
                g.FillRectangle(b, bounds)
            End Using
            Dim area As Rectangle = Rectangle.Inflate(bounds, -6, -6)
            If TypeOf Diagram Is SimpleDiagram3D Then PaintPie(g, area) Else PaintGantt(g, area, CType(Diagram, GanttDiagram))
            If BorderOptions.Visible AndAlso BorderOptions.Thickness > 0 Then
                Using pen As New Pen(If(BorderOptions.Color.IsEmpty, Color.Gray, BorderOptions.Color), BorderOptions.Thickness)
                    pen.Alignment = PenAlignment.Inset
                    g.DrawRectangle(pen, New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1))
                End Using
            End If
        End Sub

        Private Function LegendEntries() As List(Of Tuple(Of String, Color))
            Dim list As New List(Of Tuple(Of String, Color))
            For i As Integer = 0 To mSeries.Count - 1
                Dim s As Series = mSeries(i)
                If s.Visible AndAlso s.ShowInLegend AndAlso Not TypeOf s.View Is Pie3DSeriesView Then list.Add(Tuple.Create(If(s.LegendText <> "", s.LegendText, s.Name), SeriesColor(s, i)))
            Next
            Return list
        End Function

        ''' <summary>Draws the legend along the top of the area and returns the area left below it.</summary>
        Private Function PaintLegend(ByVal g As Graphics, ByVal area As Rectangle, ByVal entries As List(Of Tuple(Of String, Color))) As Rectangle
            ' Only the horizontal alignment is read; the legend always sits in one row above the
            ' plot and is never wrapped, while DevExpress can place it on any side and stack its
            ' entries.
            If Not Legend.Visible OrElse entries.Count = 0 Then Return area
            Dim h As Integer = Font.Height + 6
            Dim widths As List(Of Integer) = entries.Select(Function(en) TextRenderer.MeasureText(en.Item1, Font).Width + 22).ToList()
            Dim total As Integer = widths.Sum()
            Dim x As Integer
            Select Case Legend.AlignmentHorizontal
                Case LegendAlignmentHorizontal.Left, LegendAlignmentHorizontal.LeftOutside : x = area.X
                Case LegendAlignmentHorizontal.Center : x = area.X + (area.Width - total) \ 2
                Case Else : x = area.Right - total
            End Select
            x = Math.Max(area.X, x)
            For i As Integer = 0 To entries.Count - 1
                Using b As New SolidBrush(entries(i).Item2)
                    g.FillRectangle(b, x, area.Y + 4, 12, h - 8)
                End Using
                g.DrawRectangle(Pens.DimGray, x, area.Y + 4, 12, h - 8)
                TextRenderer.DrawText(g, entries(i).Item1, Font, New Point(x + 16, area.Y + 3), ForeColor)
                x += widths(i)
            Next
            Return New Rectangle(area.X, area.Y + h, area.Width, Math.Max(0, area.Height - h))
        End Function

        Private Sub PaintGantt(ByVal g As Graphics, ByVal area As Rectangle, ByVal d As GanttDiagram)
            area = PaintLegend(g, area, LegendEntries())
            Dim shown As List(Of Series) = mSeries.Where(Function(s) s.Visible).ToList()
            Dim points = shown.SelectMany(Function(s) s.Points.Cast(Of SeriesPoint)())
            ' Arguments: one row per day on a date axis, one per distinct argument otherwise.
            Dim dateArgs As Boolean = points.Any() AndAlso points.All(Function(p) TypeOf p.Argument Is DateTime)
            Dim rows As New List(Of Object)
            If dateArgs Then
                Dim first As DateTime = points.Min(Function(p) CDate(p.Argument)).Date
                Dim last As DateTime = points.Max(Function(p) CDate(p.Argument)).Date
                Dim day As DateTime = first
                ' Date rows stop after 3660 days, so points more than that many days after the
                ' earliest one find no row and are skipped at the row lookup below; DevExpress
                ' drops no points this way.
                While day <= last AndAlso rows.Count < 3660
                    rows.Add(day)
                    day = day.AddDays(1)
                End While
            Else
                For Each p As SeriesPoint In points
                    Dim key As String = Convert.ToString(p.Argument)
                    If Not rows.Contains(key) Then rows.Add(key)
                Next
            End If
            ' Values: the fixed range or the data's.
            Dim valueDates As Boolean = points.Any(Function(p) p.IsDateTime) OrElse TypeOf d.AxisY.Range.MinValue Is DateTime OrElse shown.Any(Function(s) s.ValueScaleType = ScaleType.DateTime)
            Dim vMin, vMax As Double
            If Not d.AxisY.Range.Auto AndAlso d.AxisY.Range.MinValue IsNot Nothing AndAlso d.AxisY.Range.MaxValue IsNot Nothing Then
                vMin = SeriesPoint.ToNumber(d.AxisY.Range.MinValue)
                vMax = SeriesPoint.ToNumber(d.AxisY.Range.MaxValue)
            ElseIf points.Any() Then
                vMin = points.Min(Function(p) If(p.Values.Length = 0, 0, p.Values.Min()))
                vMax = points.Max(Function(p) If(p.Values.Length = 0, 0, p.Values.Max()))
                Dim pad As Double = (vMax - vMin) * 0.05
                vMin -= pad : vMax += pad
            Else
                vMin = 0 : vMax = 1
            End If
            If vMax <= vMin Then vMax = vMin + 1
            Dim argText As Func(Of Object, String) = Function(a) If(TypeOf a Is DateTime, d.AxisX.DateTimeOptions.Text(CDate(a)), Convert.ToString(a))
            Dim labelW As Integer = If(rows.Count = 0, 20, rows.Max(Function(r) TextRenderer.MeasureText(argText(r), Font).Width)) + 6
            Dim left As Integer = area.X + labelW + If(d.AxisX.Title.Visible AndAlso d.AxisX.Title.Text <> "", d.AxisX.Title.Font.Height + 4, 0)
            Dim bottomTitle As Integer = If(d.AxisY.Title.Visible AndAlso d.AxisY.Title.Text <> "", d.AxisY.Title.Font.Height + 4, 0)
            Dim plot As New Rectangle(left, area.Y + 4, Math.Max(10, area.Right - left - 10), Math.Max(10, area.Height - Font.Height - 10 - bottomTitle))
            Dim paneColor As Color = If(d.DefaultPane.BackColor.IsEmpty, Color.White, d.DefaultPane.BackColor)
            Using b As Brush = d.DefaultPane.FillStyle.CreateBrush(paneColor, plot)
                g.FillRectangle(b, plot)
            End Using
            Dim xOf As Func(Of Double, Single) = Function(v) CSng(plot.X + (v - vMin) / (vMax - vMin) * plot.Width)
            ' Value grid and labels.
            For Each t As Double In ValueTicks(vMin, vMax, plot.Width, valueDates, d.AxisY)
                Dim x As Single = xOf(t)
                g.DrawLine(Pens.Gainsboro, x, plot.Y, x, plot.Bottom)
                Dim text As String = If(valueDates, d.AxisY.DateTimeOptions.Text(DateTime.FromOADate(t)), t.ToString("0.##"))
                Dim w As Integer = TextRenderer.MeasureText(text, Font).Width
                TextRenderer.DrawText(g, text, Font, New Point(CInt(x) - w \ 2, plot.Bottom + 3), ForeColor)
            Next
            g.DrawRectangle(Pens.DarkGray, plot)
            If bottomTitle > 0 Then TextRenderer.DrawText(g, d.AxisY.Title.Text, d.AxisY.Title.Font, New Rectangle(plot.X, plot.Bottom + Font.Height + 6, plot.Width, bottomTitle), ForeColor, TextFormatFlags.HorizontalCenter)
            If d.AxisX.Title.Visible AndAlso d.AxisX.Title.Text <> "" Then
                Dim state As GraphicsState = g.Save()
                g.TranslateTransform(area.X, plot.Y + plot.Height \ 2)
                g.RotateTransform(-90)
                Dim sz As SizeF = g.MeasureString(d.AxisX.Title.Text, d.AxisX.Title.Font)
                Using b As New SolidBrush(ForeColor)
                    g.DrawString(d.AxisX.Title.Text, d.AxisX.Title.Font, b, -sz.Width / 2, 0)
                End Using
                g.Restore(state)
            End If
            If rows.Count = 0 Then Return
            ' Rows from the bottom up; labels thinned out when rows are too low for text.
            Dim rowH As Single = CSng(plot.Height / rows.Count)
            Dim every As Integer = Math.Max(1, CInt(Math.Ceiling(Font.Height / Math.Max(1.0F, rowH))))
            For i As Integer = 0 To rows.Count - 1
                Dim y As Single = plot.Bottom - (i + 1) * rowH
                If i Mod every = 0 Then TextRenderer.DrawText(g, argText(rows(i)), Font, New Rectangle(plot.X - labelW, CInt(y), labelW - 3, CInt(Math.Max(rowH, Font.Height))), ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            Next
            Dim oldClip As Region = g.Clip
            g.SetClip(plot)
            For si As Integer = 0 To mSeries.Count - 1
                Dim s As Series = mSeries(si)
                If Not s.Visible Then Continue For
                Dim view As SeriesViewBase = If(s.View, New OverlappedGanttSeriesView)
                Dim width As Double = If(TypeOf view Is OverlappedGanttSeriesView, CType(view, OverlappedGanttSeriesView).BarWidth, 0.6)
                For Each p As SeriesPoint In s.Points
                    Dim row As Integer = If(dateArgs, rows.IndexOf(CDate(p.Argument).Date), rows.IndexOf(Convert.ToString(p.Argument)))
                    If row < 0 Then Continue For
                    Dim vals As Double() = p.Values
                    If vals.Length = 0 Then Continue For
                    Dim a As Double = If(vals.Length > 1, vals(0), 0), b As Double = vals(vals.Length - 1)
                    Dim x0 As Single = xOf(Math.Min(a, b)), x1 As Single = xOf(Math.Max(a, b))
                    Dim h As Single = CSng(rowH * width)
                    Dim r As New RectangleF(x0, plot.Bottom - (row + 1) * rowH + (rowH - h) / 2, Math.Max(1.0F, x1 - x0), Math.Max(1.0F, h))
                    Dim c As Color = PointColor(s, p, SeriesColor(s, si))
                    Using br As Brush = view.FillStyle.CreateBrush(c, r)
                        g.FillRectangle(br, r)
                    End Using
                    If view.Border.Visible AndAlso Not view.Border.Color.IsEmpty Then
                        Using pen As New Pen(view.Border.Color, Math.Max(1, view.Border.Thickness))
                            g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                        End Using
                    End If
                    Dim bar As RectangleF = r
                    mHits.Add(Tuple.Create(Of Func(Of Point, Boolean), Series, SeriesPoint)(Function(pt) bar.Contains(pt), s, p))
                Next
            Next
            g.Clip = oldClip
        End Sub

        ''' <summary>Grid positions on the value axis: whole days, weeks or months for dates, 1-2-5 steps for numbers.</summary>
        Private Function ValueTicks(ByVal vMin As Double, ByVal vMax As Double, ByVal pixels As Integer, ByVal dates As Boolean, ByVal axis As Axis) As List(Of Double)
            Dim ticks As New List(Of Double)
            Dim maxTicks As Integer = Math.Max(2, pixels \ 70)
            If dates Then
                Dim span As Double = vMax - vMin
                Dim stepDays As Double = 1
                For Each candidate As Double In {1.0 / 24, 1.0 / 4, 1, 2, 7, 14, 30, 91, 182, 365, 730, 1826, 3652}
                    stepDays = candidate
                    If span / candidate <= maxTicks Then Exit For
                Next
                Dim start As DateTime = DateTime.FromOADate(vMin)
                Dim t As DateTime = If(stepDays >= 1, start.Date, start.Date.AddHours(start.Hour))
                If stepDays >= 30 Then t = New DateTime(start.Year, start.Month, 1)
                While t.ToOADate() <= vMax AndAlso ticks.Count < 500
                    If t.ToOADate() >= vMin Then ticks.Add(t.ToOADate())
                    If stepDays >= 365 Then
                        t = t.AddYears(CInt(stepDays / 365))
                    ElseIf stepDays >= 30 Then
                        t = t.AddMonths(CInt(stepDays / 30))
                    Else
                        t = t.AddDays(stepDays)
                    End If
                End While
                Return ticks
            End If
            Dim raw As Double = (vMax - vMin) / maxTicks
            Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim stepValue As Double = mag
            For Each m As Double In {1, 2, 5, 10}
                stepValue = m * mag
                If stepValue >= raw Then Exit For
            Next
            Dim v As Double = Math.Ceiling(vMin / stepValue) * stepValue
            While v <= vMax + stepValue * 0.001 AndAlso ticks.Count < 500
                ticks.Add(v)
                v += stepValue
            End While
            Return ticks
        End Function

        Private Sub PaintPie(ByVal g As Graphics, ByVal area As Rectangle)
            ' Only the first visible series is drawn as a pie; DevExpress lays out one pie for
            ' each series in a simple diagram.
            Dim s As Series = mSeries.FirstOrDefault(Function(x) x.Visible)
            If s Is Nothing Then Return
            Dim view As Pie3DSeriesView = TryCast(s.View, Pie3DSeriesView)
            Dim label As SeriesLabelBase = s.Label
            Dim pieLabel As Pie3DSeriesLabel = TryCast(label, Pie3DSeriesLabel)
            Dim outside As Boolean = pieLabel IsNot Nothing AndAlso pieLabel.Position <> PieSeriesLabelPosition.Inside
            Dim pts As List(Of SeriesPoint) = s.Points.Cast(Of SeriesPoint)().ToList()
            Dim values As List(Of Double) = pts.Select(Function(p) Math.Max(0, If(p.Values.Length > 0, p.Values(0), 0))).ToList()
            Dim total As Double = values.Sum()
            If total <= 0 Then Return
            ' Legend of arguments when the series shows in it.
            If s.ShowInLegend AndAlso Legend.Visible Then
                Dim entries As New List(Of Tuple(Of String, Color))
                For i As Integer = 0 To pts.Count - 1
                    entries.Add(Tuple.Create(Convert.ToString(pts(i).Argument), Palette(i Mod Palette.Length)))
                Next
                area = PaintLegend(g, area, entries)
            End If
            Dim margin As Integer = If(outside, 60, 10)
            Dim explodePct As Double = If(view Is Nothing, 0, view.ExplodedDistancePercentage) / 100.0
            Dim side As Integer = CInt(Math.Max(10, Math.Min(area.Width, area.Height) - 2 * margin) / (1 + explodePct))
            Dim depth As Integer = If(view Is Nothing, 0, Math.Min(view.Depth, side \ 8))
            Dim pie As New Rectangle(area.X + (area.Width - side) \ 2, area.Y + (area.Height - side - depth) \ 2, side, side - depth)
            Dim angle As Single = -90
            Dim slices As New List(Of Tuple(Of RectangleF, Single, Single, Color, SeriesPoint, Double))
            For i As Integer = 0 To pts.Count - 1
                Dim sweep As Single = CSng(values(i) / total * 360)
                Dim p As SeriesPoint = pts(i)
                Dim exploded As Boolean = False
                If view IsNot Nothing Then
                    Select Case view.ExplodeMode
                        Case PieExplodeMode.All : exploded = True
                        Case PieExplodeMode.UsePoints : exploded = view.ExplodedPoints.Contains(p) OrElse view.ExplodedPointIds.Contains(p.SeriesPointID)
                        Case PieExplodeMode.MinValue : exploded = values(i) = values.Min()
                        Case PieExplodeMode.MaxValue : exploded = values(i) = values.Max()
                    End Select
                End If
                Dim r As RectangleF = pie
                If exploded Then
                    Dim mid As Double = (angle + sweep / 2) * Math.PI / 180
                    Dim off As Double = explodePct * side / 2
                    r.Offset(CSng(Math.Cos(mid) * off), CSng(Math.Sin(mid) * off))
                End If
                Dim c As Color = PointColor(s, p, Palette(i Mod Palette.Length))
                slices.Add(Tuple.Create(r, angle, sweep, c, p, values(i)))
                angle += sweep
            Next
            ' The depth: each slice's side, darker, under it.
            For d As Integer = depth To 1 Step -1
                ' The 3D look is faked by painting darkened copies of each slice one pixel lower
                ' per step of depth, so the pie here cannot be rotated or lit as DevExpress's 3D
                ' pie can.
                For Each sl In slices
                    Dim r As RectangleF = sl.Item1
                    r.Offset(0, d)
                    Using b As New SolidBrush(ControlPaint.Dark(sl.Item4))
                        If sl.Item3 > 0 Then g.FillPie(b, r.X, r.Y, r.Width, r.Height, sl.Item2, sl.Item3)
                    End Using
                Next
            Next
            For Each sl In slices
                If sl.Item3 <= 0 Then Continue For
                Using b As Brush = If(view Is Nothing, New SolidBrush(sl.Item4), view.FillStyle.CreateBrush(sl.Item4, sl.Item1))
                    g.FillPie(b, sl.Item1.X, sl.Item1.Y, sl.Item1.Width, sl.Item1.Height, sl.Item2, sl.Item3)
                End Using
                g.DrawPie(Pens.White, sl.Item1.X, sl.Item1.Y, sl.Item1.Width, sl.Item1.Height, sl.Item2, sl.Item3)
                Dim slice = sl
                mHits.Add(Tuple.Create(Of Func(Of Point, Boolean), Series, SeriesPoint)(Function(pt) InSlice(pt, slice.Item1, slice.Item2, slice.Item3), s, sl.Item5))
            Next
            If label Is Nothing OrElse Not label.Visible Then Return
            Dim po As PointOptions = If(s.PointOptions, New PointOptions)
            For Each sl In slices
                If sl.Item3 <= 0 Then Continue For
                Dim text As String = LabelText(po, sl.Item5, sl.Item6, total)
                Dim mid As Double = (sl.Item2 + sl.Item3 / 2) * Math.PI / 180
                Dim cx As Single = sl.Item1.X + sl.Item1.Width / 2, cy As Single = sl.Item1.Y + sl.Item1.Height / 2
                Dim k As Double = If(outside, 0.62, 0.32)
                Dim lx As Single = CSng(cx + Math.Cos(mid) * sl.Item1.Width * k), ly As Single = CSng(cy + Math.Sin(mid) * sl.Item1.Height * k)
                If outside AndAlso label.LineVisible Then g.DrawLine(Pens.DimGray, CSng(cx + Math.Cos(mid) * sl.Item1.Width / 2), CSng(cy + Math.Sin(mid) * sl.Item1.Height / 2), lx, ly)
                Dim sz As Size = TextRenderer.MeasureText(If(text = "", " ", text), label.Font)
                Dim box As New Rectangle(CInt(lx - sz.Width / 2), CInt(ly - sz.Height / 2), sz.Width, sz.Height)
                If Not label.BackColor.IsEmpty Then
                    Using b As New SolidBrush(label.BackColor)
                        g.FillRectangle(b, box)
                    End Using
                End If
                TextRenderer.DrawText(g, text, label.Font, box, If(label.TextColor.IsEmpty, Color.Black, label.TextColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        ''' <summary>True when the point lies in the slice of the ellipse r from start through sweep degrees.</summary>
        Private Shared Function InSlice(ByVal p As Point, ByVal r As RectangleF, ByVal start As Single, ByVal sweep As Single) As Boolean
            Dim dx As Double = (p.X - (r.X + r.Width / 2)) / (r.Width / 2), dy As Double = (p.Y - (r.Y + r.Height / 2)) / (r.Height / 2)
            If dx * dx + dy * dy > 1 Then Return False
            Dim a As Double = Math.Atan2(dy, dx) * 180 / Math.PI
            Dim rel As Double = ((a - start) Mod 360 + 360) Mod 360
            Return rel <= sweep
        End Function

        ''' <summary>A slice's label: Pattern ({A} argument, {V} value) or, when the pattern is blank, as PointView says.</summary>
        Private Function LabelText(ByVal po As PointOptions, ByVal p As SeriesPoint, ByVal value As Double, ByVal total As Double) As String
            Dim pie As PiePointOptions = TryCast(po, PiePointOptions)
            Dim v As String = If(pie IsNot Nothing AndAlso pie.PercentOptions.ValueAsPercent, (value / total).ToString("0%"), value.ToString("0.##"))
            Dim a As String = Convert.ToString(p.Argument)
            ' Only {A} and {V} are replaced here; any other placeholder DevExpress understands,
            ' such as {S} for the series name, stays in the label as typed.
            If po.Pattern.Trim() <> "" Then Return po.Pattern.Replace("{A}", a).Replace("{V}", v)
            Select Case po.PointView
                Case PointView.Argument : Return a
                Case PointView.ArgumentAndValues : Return a & ": " & v
                Case Else : Return v
            End Select
        End Function
    End Class

End Namespace
