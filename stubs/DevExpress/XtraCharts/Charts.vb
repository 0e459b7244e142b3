' Replaces DevExpress (DevExpress.XtraCharts) for this program, drawn with GDI+: Gantt range bars
' (overlapped series on a date or category axis against a numeric or date value axis, with per-series
' colours, gradient and hatch fills, axis ranges and titles, a legend, hot tracking) and pies with
' exploded slices and labels; CustomDrawSeriesPoint may recolour points; ExportToImage saves the
' drawing.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.IO

Namespace DevExpress.XtraCharts

    Public Enum ViewType
        Bar
        Line
        Pie
        Pie3D
        Gantt
        OverlappedGantt
    End Enum

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum

    Public Enum FillMode
        Empty
        Solid
        Gradient
        Hatch
    End Enum

    Public Enum RectangleGradientMode
        TopToBottom
        BottomToTop
        LeftToRight
        RightToLeft
        TopLeftToBottomRight
        BottomRightToTopLeft
        TopRightToBottomLeft
        BottomLeftToTopRight
        FromCenter
        ToCenter
        FromCenterHorizontal
        ToCenterHorizontal
        FromCenterVertical
        ToCenterVertical
    End Enum

    Public Enum RotationType
        UseAngles
        UseMouseStandard
        UseMouseAdvanced
    End Enum

    Public Enum PieExplodeMode
        None
        All
        MinValue
        MaxValue
        UsePoints
        UseFilters
    End Enum

    Public Enum PieSeriesLabelPosition
        Inside
        Outside
        TwoColumns
        Radial
        Tangent
    End Enum

    Public Enum PointView
        Argument
        Values
        ArgumentAndValues
        SeriesName
        Undefined
    End Enum

    Public Enum DateTimeFormat
        ShortDate
        LongDate
        ShortTime
        LongTime
        General
        MonthAndDay
        MonthAndYear
        QuarterAndYear
        Custom
    End Enum

    Public Enum DateTimeMeasurementUnit
        Millisecond
        Second
        Minute
        Hour
        Day
        Week
        Month
        Quarter
        Year
    End Enum

    Public Enum LegendAlignmentHorizontal
        LeftOutside
        Left
        Center
        Right
        RightOutside
    End Enum

    Public Enum ValueLevel
        Value
        Value_1
        Value_2
    End Enum

    Public Enum RangeBarLabelKind
        OneLabel
        TwoLabels
        MaxValueLabel
        MinValueLabel
    End Enum

    Public Enum RangeBarLabelPosition
        Outside
        Inside
    End Enum

    ''' <summary>Any part of a chart the designer initialises.</summary>
    Public Class ChartElement
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FillOptionsBase
        Inherits ChartElement
        Public Property Color2 As Color = Color.Empty
    End Class

    Public Class RectangleGradientFillOptions
        Inherits FillOptionsBase
        Public Property GradientMode As RectangleGradientMode
    End Class

    Public Class HatchFillOptions
        Inherits FillOptionsBase
        Public Property HatchStyle As HatchStyle = HatchStyle.BackwardDiagonal
    End Class

    ''' <summary>How an area is filled: a colour, a gradient to Options.Color2, or a hatch.</summary>
    Public Class FillStyle
        Inherits ChartElement

        Private mMode As FillMode
        Private mOptions As FillOptionsBase

        Public Property FillMode As FillMode
            Get
                Return mMode
            End Get
            Set(ByVal value As FillMode)
                mMode = value
                If value = FillMode.Gradient AndAlso Not TypeOf mOptions Is RectangleGradientFillOptions Then mOptions = New RectangleGradientFillOptions
                If value = FillMode.Hatch AndAlso Not TypeOf mOptions Is HatchFillOptions Then mOptions = New HatchFillOptions
            End Set
        End Property

        Public Property Options As FillOptionsBase
            Get
                Return mOptions
            End Get
            Set(ByVal value As FillOptionsBase)
                mOptions = value
            End Set
        End Property

        ''' <summary>A brush filling r from color in this style.</summary>
        Friend Function CreateBrush(ByVal color As Color, ByVal r As RectangleF) As Brush
            If r.Width < 1 Then r.Width = 1
            If r.Height < 1 Then r.Height = 1
            Select Case mMode
                Case FillMode.Gradient
                    Dim o As RectangleGradientFillOptions = TryCast(mOptions, RectangleGradientFillOptions)
                    Dim c2 As Color = If(o Is Nothing OrElse o.Color2.IsEmpty, ControlPaint.Light(color), o.Color2)
                    Dim mode As RectangleGradientMode = If(o Is Nothing, RectangleGradientMode.TopToBottom, o.GradientMode)
                    Dim a As Color = color, b As Color = c2
                    Dim angle As Single
                    Select Case mode
                        Case RectangleGradientMode.TopToBottom, RectangleGradientMode.ToCenterVertical, RectangleGradientMode.FromCenterVertical : angle = 90
                        Case RectangleGradientMode.BottomToTop : angle = 270
                        Case RectangleGradientMode.LeftToRight, RectangleGradientMode.ToCenterHorizontal, RectangleGradientMode.FromCenterHorizontal : angle = 0
                        Case RectangleGradientMode.RightToLeft : angle = 180
                        Case RectangleGradientMode.TopLeftToBottomRight : angle = 45
                        Case RectangleGradientMode.BottomRightToTopLeft : angle = 225
                        Case RectangleGradientMode.TopRightToBottomLeft : angle = 135
                        Case RectangleGradientMode.BottomLeftToTopRight : angle = 315
                        Case Else : angle = 90
                    End Select
                    Dim br As New LinearGradientBrush(r, a, b, angle)
                    If mode = RectangleGradientMode.ToCenterVertical OrElse mode = RectangleGradientMode.ToCenterHorizontal OrElse mode = RectangleGradientMode.ToCenter Then br.SetBlendTriangularShape(0.5F)
                    If mode = RectangleGradientMode.FromCenterVertical OrElse mode = RectangleGradientMode.FromCenterHorizontal OrElse mode = RectangleGradientMode.FromCenter Then
                        br.LinearColors = {b, a}
                        br.SetBlendTriangularShape(0.5F)
                    End If
                    Return br
                Case FillMode.Hatch
                    Dim o As HatchFillOptions = TryCast(mOptions, HatchFillOptions)
                    Return New HatchBrush(If(o Is Nothing, HatchStyle.BackwardDiagonal, o.HatchStyle), If(o Is Nothing OrElse o.Color2.IsEmpty, Color.White, o.Color2), color)
                Case Else
                    Return New SolidBrush(color)
            End Select
        End Function
    End Class

    Public Class BorderOptions
        Inherits ChartElement
        Public Property Color As Color = Color.Empty
        Public Property Thickness As Integer = 1
        Public Property Visible As Boolean = True
    End Class

    Public Class ShadowOptions
        Inherits ChartElement
        Public Property Color As Color = Color.FromArgb(80, Color.Black)
        Public Property Size As Integer = 2
        Public Property Visible As Boolean
    End Class

    Public Class LineStyle
        Inherits ChartElement
        Public Property Thickness As Integer = 1
    End Class

    Public Class RegressionLine
        Inherits ChartElement
        Public Property Color As Color = Color.Empty
        Public ReadOnly Property LineStyle As New LineStyle
        Public Property ValueLevel As ValueLevel
        Public Property Visible As Boolean = True
    End Class

    Public Class RegressionLineCollection
        Public ReadOnly Property LinesSerializable As New List(Of RegressionLine)
    End Class

    Public Class SeriesViewBase
        Inherits ChartElement
        Public Property Color As Color = Color.Empty
        Public ReadOnly Property FillStyle As New FillStyle
        Public ReadOnly Property Border As New BorderOptions
        Public ReadOnly Property Shadow As New ShadowOptions
    End Class

    Public Class OverlappedGanttSeriesView
        Inherits SeriesViewBase
        Public Property BarWidth As Double = 0.6
        Public ReadOnly Property RegressionLines As New RegressionLineCollection
    End Class

    Public Class Pie3DSeriesView
        Inherits SeriesViewBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal explodedPointIds As Integer())
            Me.ExplodedPointIds.AddRange(explodedPointIds)
        End Sub

        Public Property ExplodeMode As PieExplodeMode
        Public Property ExplodedDistancePercentage As Double = 10
        Public Property Depth As Integer = 15
        Public ReadOnly Property ExplodedPoints As New List(Of SeriesPoint)
        Public ReadOnly Property ExplodedPointIds As New List(Of Integer)
    End Class

    Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property Visible As Boolean = True
        Public Property Antialiasing As Boolean
        Public ReadOnly Property Shadow As New ShadowOptions
        Public Property BackColor As Color = Color.Empty
        Public ReadOnly Property FillStyle As New FillStyle
        Public Property TextColor As Color = Color.Empty
        Public Property Font As Font = New Font("Tahoma", 8.0!)
        Public Property LineVisible As Boolean = True
    End Class

    Public Class RangeBarSeriesLabel
        Inherits SeriesLabelBase
        Public Property Kind As RangeBarLabelKind
        Public Property Position As RangeBarLabelPosition
    End Class

    Public Class Pie3DSeriesLabel
        Inherits SeriesLabelBase
        Public Property Position As PieSeriesLabelPosition
    End Class

    Public Class PercentOptions
        Public Property ValueAsPercent As Boolean = True
    End Class

    Public Class PointOptions
        Inherits ChartElement
        Public Property PointView As PointView = PointView.Values
        Public Property Pattern As String = ""
    End Class

    Public Class PiePointOptions
        Inherits PointOptions
        Public ReadOnly Property PercentOptions As New PercentOptions
    End Class

    ''' <summary>A point: its argument and its values (two for a range bar, one for a slice).</summary>
    Public Class SeriesPoint
        Inherits ChartElement

        Private ReadOnly mValues As Object()
        Friend AutoId As Integer = -1

        Public Sub New(ByVal argument As Object, ByVal ParamArray values As Double())
            Me.Argument = argument
            mValues = If(values, New Double() {}).Select(Function(v) CObj(v)).ToArray()
        End Sub

        Public Sub New(ByVal argument As Object, ByVal values As DateTime())
            Me.Argument = argument
            mValues = If(values, New DateTime() {}).Select(Function(v) CObj(v)).ToArray()
        End Sub

        Public Sub New(ByVal argument As Object, ByVal values As Object())
            Me.Argument = argument
            mValues = If(values, New Object() {})
        End Sub

        Public Sub New(ByVal argument As Object, ByVal values As Object(), ByVal id As Integer)
            Me.New(argument, values)
            SeriesPointID = id
        End Sub

        Public Property Argument As Object
        Private mId As Integer = -1

        ''' <summary>The point's id: given, or its place in the series it was added to.</summary>
        Public Property SeriesPointID As Integer
            Get
                Return If(mId >= 0, mId, AutoId)
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property

        Public ReadOnly Property Values As Double()
            Get
                Return mValues.Select(Function(v) ToNumber(v)).ToArray()
            End Get
        End Property

        Public ReadOnly Property DateTimeValues As DateTime()
            Get
                Return mValues.Select(Function(v) If(TypeOf v Is DateTime, CDate(v), DateTime.FromOADate(ToNumber(v)))).ToArray()
            End Get
        End Property

        Friend ReadOnly Property IsDateTime As Boolean
            Get
                Return mValues.Length > 0 AndAlso TypeOf mValues(0) Is DateTime
            End Get
        End Property

        ''' <summary>A value as a number (dates as OLE automation dates).</summary>
        Friend Shared Function ToNumber(ByVal v As Object) As Double
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return 0
            If TypeOf v Is DateTime Then Return CDate(v).ToOADate()
            Dim d As Double
            If Double.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            Return 0
        End Function
    End Class

    Public Class SeriesPointCollection
        Inherits System.Collections.ObjectModel.Collection(Of SeriesPoint)

        Friend Owner As Series

        Public Sub AddRange(ByVal points As SeriesPoint())
            For Each p As SeriesPoint In points
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SeriesPoint)
            item.AutoId = Count
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        ''' <summary>
        ''' Replacing a point through the indexer calls neither Changed nor InsertItem, so the chart
        ''' is not redrawn and the new point keeps AutoId -1. In DevExpress, editing a series'
        ''' points updates the chart.
        ''' </summary>
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartElement

        Friend Chart As ChartControl

        Public Sub New()
            Points = New SeriesPointCollection With {.Owner = Me}
        End Sub

        Public Sub New(ByVal name As String, ByVal type As ViewType)
            Me.New()
            Me.Name = name
            ChangeView(type)
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property Points As SeriesPointCollection
        Public Property View As SeriesViewBase = New OverlappedGanttSeriesView
        Public Property Label As SeriesLabelBase = New RangeBarSeriesLabel
        Public Property PointOptions As PointOptions = New PointOptions
        Public Property ArgumentScaleType As ScaleType = ScaleType.Qualitative
        Public Property ValueScaleType As ScaleType = ScaleType.Numerical
        Public Property ShowInLegend As Boolean = True
        Public Property Visible As Boolean = True
        Public Property LegendText As String = ""

        Public Sub ChangeView(ByVal type As ViewType)
            Select Case type
                Case ViewType.Pie, ViewType.Pie3D
                    View = New Pie3DSeriesView
                    Label = New Pie3DSeriesLabel
                    PointOptions = New PiePointOptions
                Case Else
                    View = New OverlappedGanttSeriesView
                    Label = New RangeBarSeriesLabel
                    PointOptions = New PointOptions
            End Select
            Changed()
        End Sub

        Friend Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class SeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Series)

        Private ReadOnly mChart As ChartControl
        Private mLock As Integer

        Friend Sub New(ByVal chart As ChartControl)
            mChart = chart
        End Sub

        Public Sub AddRange(ByVal items As Series())
            BeginUpdate()
            For Each s As Series In items
                Add(s)
            Next
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            mLock += 1
        End Sub

        Public Sub EndUpdate()
            mLock = Math.Max(0, mLock - 1)
            If mLock = 0 Then mChart.Invalidate()
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Series
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Chart = mChart
            MyBase.InsertItem(index, item)
            If mLock = 0 Then mChart.Invalidate()
        End Sub

        ''' <summary>
        ''' Only inserting and clearing redraw the chart here. Removing a series by index, or
        ''' replacing one through the indexer, neither redraws nor sets the new series' Chart, so
        ''' that series' own changes never reach the control. DevExpress, by contrast, updates the
        ''' chart whenever its series collection changes.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If mLock = 0 Then mChart.Invalidate()
        End Sub
    End Class

    Public Class AxisTitle
        Public Property Text As String = ""
        Public Property Visible As Boolean
        Public Property Font As Font = New Font("Tahoma", 9.0!, FontStyle.Bold)
        Public Property TextColor As Color = Color.Empty
    End Class

    Public Class ScrollingRange
        Public Property Auto As Boolean = True
        Public Property MinValueSerializable As String = ""
        Public Property MaxValueSerializable As String = ""
        Public Property SideMarginsEnabled As Boolean = True
    End Class

    ''' <summary>The shown stretch of an axis; Auto follows the data.</summary>
    Public Class AxisRange
        Private mMin, mMax As Object

        Public Property Auto As Boolean = True
        Public Property SideMarginsEnabled As Boolean = True
        Public ReadOnly Property ScrollingRange As New ScrollingRange

        Public Property MinValue As Object
            Get
                Return mMin
            End Get
            Set(ByVal value As Object)
                mMin = value : Auto = False
            End Set
        End Property

        Public Property MaxValue As Object
            Get
                Return mMax
            End Get
            Set(ByVal value As Object)
                mMax = value : Auto = False
            End Set
        End Property

        Public Property MinValueSerializable As String
            Get
                Return Convert.ToString(mMin, CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As String)
                mMin = Parse(value)
            End Set
        End Property

        Public Property MaxValueSerializable As String
            Get
                Return Convert.ToString(mMax, CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As String)
                mMax = Parse(value)
            End Set
        End Property

        Private Shared Function Parse(ByVal s As String) As Object
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            Dim dt As DateTime
            If DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, dt) Then Return dt
            Return Nothing
        End Function
    End Class

    Public Class DateTimeOptions
        Public Property Format As DateTimeFormat = DateTimeFormat.ShortDate
        Public Property FormatString As String = ""

        Friend Function Text(ByVal d As DateTime) As String
            Select Case Format
                Case DateTimeFormat.Custom : Return d.ToString(If(FormatString = "", "d", FormatString))
                Case DateTimeFormat.LongDate : Return d.ToString("D")
                Case DateTimeFormat.ShortTime : Return d.ToString("t")
                Case DateTimeFormat.LongTime : Return d.ToString("T")
                Case DateTimeFormat.General : Return d.ToString("g")
                Case DateTimeFormat.MonthAndDay : Return d.ToString("M")
                Case DateTimeFormat.MonthAndYear : Return d.ToString("Y")
                ' QuarterAndYear lands here along with ShortDate and any other value, so it shows
                ' the short date pattern of the current culture. DevExpress shows the quarter and
                ' the year for that format.
                Case Else : Return d.ToString("d")
            End Select
        End Function
    End Class

    Public Class AxisLabel
        Public Property Antialiasing As Boolean
        Public Property Visible As Boolean = True
    End Class

    Public Class Tickmarks
        Public Property CrossAxis As Boolean
        Public Property MinorLength As Integer = 2
        Public Property MinorVisible As Boolean = True
    End Class

    Public Class Axis
        Public ReadOnly Property Title As New AxisTitle
        Public ReadOnly Property Range As New AxisRange
        Public ReadOnly Property DateTimeOptions As New DateTimeOptions
        Public ReadOnly Property Label As New AxisLabel
        Public ReadOnly Property Tickmarks As New Tickmarks
        Public Property DateTimeGridAlignment As DateTimeMeasurementUnit = DateTimeMeasurementUnit.Day
        Public Property DateTimeMeasureUnit As DateTimeMeasurementUnit = DateTimeMeasurementUnit.Day
        Public Property MinorCount As Integer = 2
        Public Property GridSpacingAuto As Boolean = True
        Public Property VisibleInPanesSerializable As String = ""
        Public Property Interlaced As Boolean
        Public Property Visible As Boolean = True
    End Class

    Public Class XYDiagramPane
        Public Property BackColor As Color = Color.Empty
        Public ReadOnly Property FillStyle As New FillStyle
    End Class

    Public Class Diagram
        Inherits ChartElement
    End Class

    Public Class GanttDiagram
        Inherits Diagram
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property DefaultPane As New XYDiagramPane
    End Class

    Public Class SimpleDiagram3D
        Inherits Diagram
        Public Property RotationType As RotationType
        Public Property RuntimeRotation As Boolean
        Public Property RuntimeZooming As Boolean
        Public Property RotationAngleX As Integer
        Public Property RotationAngleY As Integer
        Public Property RotationAngleZ As Integer
        Public Property RotationMatrixSerializable As String = ""
    End Class

    Public Class Legend
        Public Property AlignmentHorizontal As LegendAlignmentHorizontal = LegendAlignmentHorizontal.RightOutside
        Public Property Visible As Boolean = True
    End Class

    Public Class SeriesTemplate
        Public Property View As SeriesViewBase
        Public Property Label As SeriesLabelBase
        Public Property PointOptions As PointOptions
    End Class

    ''' <summary>What is under a point of the chart: a series and one of its points, or the diagram.</summary>
    Public Class ChartHitInfo
        Public Sub New(ByVal hitObject As Object, ByVal series As Series, ByVal point As SeriesPoint)
            Me.HitObject = hitObject
            Me.Series = series
            Me.SeriesPoint = point
        End Sub
        Public ReadOnly Property HitObject As Object
        Public ReadOnly Property Series As Series
        Public ReadOnly Property SeriesPoint As SeriesPoint
        Public ReadOnly Property InSeries As Boolean
            Get
                Return Series IsNot Nothing
            End Get
        End Property
    End Class

    Public Class HotTrackEventArgs
        Inherits EventArgs
        Public Sub New(ByVal hitInfo As ChartHitInfo)
            Me.HitInfo = hitInfo
        End Sub
        Public ReadOnly Property HitInfo As ChartHitInfo
        Public ReadOnly Property [Object] As Object
            Get
                Return HitInfo.HitObject
            End Get
        End Property
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub HotTrackEventHandler(ByVal sender As Object, ByVal e As HotTrackEventArgs)

    Public Class DrawOptions
        Public Property Color As Color
    End Class

    Public Class CustomDrawSeriesPointEventArgs
        Inherits EventArgs
        Public Sub New(ByVal series As Series, ByVal point As SeriesPoint, ByVal options As DrawOptions)
            Me.Series = series
            SeriesPoint = point
            SeriesDrawOptions = options
        End Sub
        Public ReadOnly Property Series As Series
        Public ReadOnly Property SeriesPoint As SeriesPoint
        Public ReadOnly Property SeriesDrawOptions As DrawOptions
    End Class

    Public Delegate Sub CustomDrawSeriesPointEventHandler(ByVal sender As Object, ByVal e As CustomDrawSeriesPointEventArgs)

End Namespace
