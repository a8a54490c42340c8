' Stand-in for Dundas Chart for Windows Forms (Dundas.Charting.WinControl): a small working
' replacement written for UKFields from its callers. This file holds the chart's parts (chart
' areas, axes, legends, series and data points), their collections, enums and event arguments;
' Chart.vb holds the control that lays them out, draws them with GDI+ and handles the mouse.
' Enum members the program stores in its settings keep the numbers the settings use.
Imports System.Collections.ObjectModel
Imports System.Collections.Generic

Namespace Dundas.Charting.WinControl

#Region " Enums "

    Public Enum ChartColorPalette
        None = 0
        Light = 1
        Dewdrop = 2
    End Enum

    Public Enum SeriesChartType
        Point = 0
        Line = 1
        StepLine = 2
    End Enum

    ''' <summary>Marker shapes; the numbers are the ones the marker settings store.</summary>
    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
        Diamond = 3
        Triangle = 4
        Cross = 5
        Star4 = 6
        Star5 = 7
        Star6 = 8
        Star10 = 9
    End Enum

    ''' <summary>Line styles; the numbers are the ones the axis, grid and border settings store.</summary>
    Public Enum ChartDashStyle
        NotSet = 0
        Dash = 1
        DashDot = 2
        DashDotDot = 3
        Dot = 4
        Solid = 5
    End Enum

    ''' <summary>Background gradients; the numbers are the ones the background settings store.</summary>
    Public Enum GradientType
        None = 0
        LeftRight = 1
        TopBottom = 2
        Center = 3
        DiagonalLeft = 4
        DiagonalRight = 5
        HorizontalCenter = 6
        VerticalCenter = 7
    End Enum

    ''' <summary>Only the type of an unused setting in Shared_Variables.</summary>
    Public Enum BorderSkinStyle
        None = 0
    End Enum

    Public Enum ChartValueTypes
        Auto = 0
        [Double] = 1
        [Date] = 2
    End Enum

    Public Enum AxisType
        Primary = 0
        Secondary = 1
    End Enum

    Public Enum DateTimeIntervalType
        Auto = 0
        Years = 1
        Months = 2
    End Enum

    Public Enum LegendStyle
        Column = 0
        Row = 1
        Table = 2
    End Enum

    Public Enum LegendDocking
        Top = 0
        Right = 1
        Bottom = 2
        Left = 3
    End Enum

    <Flags()> Public Enum AntiAliasing
        None = 0
        Text = 1
        Graphics = 2
        All = 3
    End Enum

    Public Enum ChartElementType
        [Nothing] = 0
        DataPoint = 1
        PlottingArea = 2
        LegendArea = 3
        ScrollBarZoomReset = 4
        ScrollBarThumbTracker = 5
    End Enum

    Public Enum ScrollBarButtonType
        ThumbTracker = 0
        ZoomReset = 1
    End Enum

    Public Enum ChartImageFormat
        Png = 0
        Bmp = 1
        Jpeg = 2
    End Enum

#End Region

#Region " Element base and collections "

    ''' <summary>
    ''' Base of every part of a chart. A change to a part goes up through its parents to the chart,
    ''' which then repaints.
    ''' </summary>
    Public MustInherit Class ChartElement
        Friend ParentElement As ChartElement
        Friend OwnerChart As Chart

        Friend Function GetChart() As Chart
            Dim e As ChartElement = Me
            While e IsNot Nothing
                If e.OwnerChart IsNot Nothing Then Return e.OwnerChart
                e = e.ParentElement
            End While
            Return Nothing
        End Function

        Protected Friend Sub Changed()
            Dim c As Chart = GetChart()
            If c IsNot Nothing Then c.ElementChanged()
        End Sub
    End Class

    Public MustInherit Class NamedChartElement
        Inherits ChartElement

        Private _name As String = ""

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value : Changed()
            End Set
        End Property
    End Class

    ''' <summary>A list of named parts, indexed by position or by name.</summary>
    Public Class NamedElementCollection(Of T As NamedChartElement)
        Inherits Collection(Of T)

        Friend Owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.Owner = owner
        End Sub

        ''' <summary>The part with this name; an unknown name throws.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Dim i As Integer = GetIndex(name)
                If i < 0 Then Throw New ArgumentException("No chart element named '" & name & "' exists in the collection.")
                Return MyBase.Item(i)
            End Get
        End Property

        ''' <summary>The position of the part with this name, or -1 when there is none.</summary>
        Public Function GetIndex(ByVal name As String) As Integer
            For i As Integer = 0 To Count - 1
                If String.Equals(MyBase.Item(i).Name, name, StringComparison.Ordinal) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            item.OwnerChart = Owner
            Owner.ElementChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.Item(index).OwnerChart = Nothing
            MyBase.RemoveItem(index)
            Owner.ElementChanged()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits NamedElementCollection(Of ChartArea)

        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class LegendCollection
        Inherits NamedElementCollection(Of Legend)

        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits NamedElementCollection(Of Series)

        Friend Sub New(ByVal owner As Chart)
            MyBase.New(owner)
        End Sub

        ''' <summary>Adds an empty series with this name; names must be unique.</summary>
        Public Overloads Function Add(ByVal name As String) As Series
            If GetIndex(name) >= 0 Then Throw New ArgumentException("A series named '" & name & "' already exists.")
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

#End Region

#Region " Positions, cursors, axis parts "

    ''' <summary>Where a chart area, plot or legend sits, in percent of its container, unless Auto.</summary>
    Public Class ElementPosition
        Inherits ChartElement

        Private _auto As Boolean = True

        Public Property Auto() As Boolean
            Get
                Return _auto
            End Get
            Set(ByVal value As Boolean)
                _auto = value : Changed()
            End Set
        End Property

        Public Property X() As Single
        Public Property Y() As Single
        Public Property Width() As Single
        Public Property Height() As Single

        Friend Function ToRectangle(ByVal container As RectangleF) As RectangleF
            Return New RectangleF(container.X + container.Width * X / 100.0F, container.Y + container.Height * Y / 100.0F,
                                  container.Width * Width / 100.0F, container.Height * Height / 100.0F)
        End Function
    End Class

    ''' <summary>
    ''' The user cursor of one direction of a chart area. With UserSelection a mouse drag over the
    ''' plot zooms that direction; with UserEnabled a click puts a cursor line at the clicked value.
    ''' </summary>
    Public Class ChartCursor
        Inherits ChartElement

        Private _position As Double = Double.NaN

        Friend ReadOnly LineColor As Color = Color.Red

        Public Property UserSelection() As Boolean
        Public Property UserEnabled() As Boolean
        ''' <summary>Selected and clicked values are rounded to this step (0 = no rounding).</summary>
        Public Property Interval() As Double = 1.0

        ''' <summary>The value the cursor line stands at; NaN hides it.</summary>
        Friend Property Position() As Double
            Get
                Return _position
            End Get
            Set(ByVal value As Double)
                _position = value : Changed()
            End Set
        End Property
    End Class

    ''' <summary>Interval settings shared by labels, grid lines and tick marks (0 = automatic).</summary>
    Public Class AxisIntervalElement
        Inherits ChartElement

        Private _interval As Double
        Private _intervalType As DateTimeIntervalType = DateTimeIntervalType.Auto

        Public Property Interval() As Double
            Get
                Return _interval
            End Get
            Set(ByVal value As Double)
                _interval = value : Changed()
            End Set
        End Property

        Public Property IntervalType() As DateTimeIntervalType
            Get
                Return _intervalType
            End Get
            Set(ByVal value As DateTimeIntervalType)
                _intervalType = value : Changed()
            End Set
        End Property

        Public Property IntervalOffset() As Double
        Public Property IntervalOffsetType() As DateTimeIntervalType = DateTimeIntervalType.Auto
    End Class

    Public Class LabelStyle
        Inherits AxisIntervalElement

        Private _format As String = ""
        Private _font As Font = New Font("Microsoft Sans Serif", 8.0F)
        Private _fontColor As Color = Color.Black

        ''' <summary>A .NET format string: a date format on a date axis ("MMM-yyyy"), else a number format ("#,#").</summary>
        Public Property Format() As String
            Get
                Return _format
            End Get
            Set(ByVal value As String)
                _format = If(value, "") : Changed()
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value : Changed()
            End Set
        End Property

        Public Property FontColor() As Color
            Get
                Return _fontColor
            End Get
            Set(ByVal value As Color)
                _fontColor = value : Changed()
            End Set
        End Property
    End Class

    ''' <summary>Grid lines across the plot at each major interval.</summary>
    Public Class Grid
        Inherits AxisIntervalElement

        Private _lineColor As Color = Color.Black
        Private _lineStyle As ChartDashStyle = ChartDashStyle.Solid
        Private _lineWidth As Integer = 1

        Public Property LineColor() As Color
            Get
                Return _lineColor
            End Get
            Set(ByVal value As Color)
                _lineColor = value : Changed()
            End Set
        End Property

        Public Property LineStyle() As ChartDashStyle
            Get
                Return _lineStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                _lineStyle = value : Changed()
            End Set
        End Property

        Public Property LineWidth() As Integer
            Get
                Return _lineWidth
            End Get
            Set(ByVal value As Integer)
                _lineWidth = value : Changed()
            End Set
        End Property
    End Class

    ''' <summary>Short marks outside the axis line at each major interval, drawn in the axis line colour.</summary>
    Public Class TickMark
        Inherits Grid
    End Class

    ''' <summary>
    ''' The bar shown inside the plot along a zoomed axis: a zoom-reset button and a thumb that
    ''' shows, and drags, the visible part of the whole range.
    ''' </summary>
    Public Class AxisScrollBar
        Inherits ChartElement

        Private _backColor As Color = Color.White
        Private _buttonColor As Color = Color.LightGray
        Private _lineColor As Color = Color.Black

        Friend ReadOnly Size As Integer = 14

        ''' <summary>Kept for the callers: the bar is always drawn inside the plot.</summary>
        Public Property PositionInside() As Boolean = True

        Public Property BackColor() As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value : Changed()
            End Set
        End Property

        Public Property ButtonColor() As Color
            Get
                Return _buttonColor
            End Get
            Set(ByVal value As Color)
                _buttonColor = value : Changed()
            End Set
        End Property

        Public Property LineColor() As Color
            Get
                Return _lineColor
            End Get
            Set(ByVal value As Color)
                _lineColor = value : Changed()
            End Set
        End Property
    End Class

    ''' <summary>The zoomed view of an axis. Not zoomed, the axis shows its whole range.</summary>
    Public Class AxisDataView
        Inherits ChartElement

        Friend ViewMinimum As Double = Double.NaN
        Friend ViewMaximum As Double = Double.NaN

        Public Property Zoomable() As Boolean = True

        Friend ReadOnly Property IsZoomed() As Boolean
            Get
                Return Not Double.IsNaN(ViewMinimum)
            End Get
        End Property

        ''' <summary>Shows the values from viewStart to viewEnd.</summary>
        Friend Sub Zoom(ByVal viewStart As Double, ByVal viewEnd As Double)
            If Double.IsNaN(viewStart) OrElse Double.IsNaN(viewEnd) OrElse viewEnd = viewStart Then Return
            ViewMinimum = Math.Min(viewStart, viewEnd)
            ViewMaximum = Math.Max(viewStart, viewEnd)
            Changed()
        End Sub

        ''' <summary>Shows the whole range again.</summary>
        Public Sub ZoomReset()
            ViewMinimum = Double.NaN
            ViewMaximum = Double.NaN
            Changed()
        End Sub
    End Class

#End Region

#Region " Axis "

    ''' <summary>
    ''' One axis of a chart area. Its range comes from the enabled series plotted on it, unless
    ''' Minimum or Maximum is set; Chart.vb calls ComputeScale while laying out, and the scale is
    ''' then kept for drawing and hit testing.
    ''' </summary>
    Public Class Axis
        Inherits ChartElement

        Private _title As String = ""
        Private _titleFont As Font = New Font("Microsoft Sans Serif", 8.0F)
        Private _titleColor As Color = Color.Black
        Private _lineColor As Color = Color.Black
        Private _lineStyle As ChartDashStyle = ChartDashStyle.Solid
        Private _lineWidth As Integer = 1
        Private _startFromZero As Boolean = True
        Private _margin As Boolean = True
        Private _logarithmic As Boolean
        Private _logarithmBase As Double = 10.0
        Private _minimum As Double = Double.NaN
        Private _maximum As Double = Double.NaN
        Private _roundValues As Boolean

        ' The scale worked out at the last layout.
        Friend Vertical As Boolean
        Friend InUse As Boolean
        Friend IsDate As Boolean
        Friend FullMinimum As Double = 0
        Friend FullMaximum As Double = 1
        Friend ScaleMinimum As Double = 0
        Friend ScaleMaximum As Double = 1
        Friend Ticks As New List(Of Double)
        Friend PixelStart As Single
        Friend PixelLength As Single = 1

        Friend Sub New(ByVal vertical As Boolean)
            Me.Vertical = vertical
            LabelStyle = New LabelStyle With {.ParentElement = Me}
            MajorGrid = New Grid With {.ParentElement = Me}
            MajorTickMark = New TickMark With {.ParentElement = Me}
            ScrollBar = New AxisScrollBar With {.ParentElement = Me}
            View = New AxisDataView With {.ParentElement = Me}
        End Sub

        Public ReadOnly Property LabelStyle() As LabelStyle
        Public ReadOnly Property MajorGrid() As Grid
        Public ReadOnly Property MajorTickMark() As TickMark
        Public ReadOnly Property ScrollBar() As AxisScrollBar
        Public ReadOnly Property View() As AxisDataView

        Public Property Title() As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = If(value, "") : Changed()
            End Set
        End Property

        Public Property TitleFont() As Font
            Get
                Return _titleFont
            End Get
            Set(ByVal value As Font)
                _titleFont = value : Changed()
            End Set
        End Property

        Public Property TitleColor() As Color
            Get
                Return _titleColor
            End Get
            Set(ByVal value As Color)
                _titleColor = value : Changed()
            End Set
        End Property

        Public Property LineColor() As Color
            Get
                Return _lineColor
            End Get
            Set(ByVal value As Color)
                _lineColor = value : Changed()
            End Set
        End Property

        Public Property LineStyle() As ChartDashStyle
            Get
                Return _lineStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                _lineStyle = value : Changed()
            End Set
        End Property

        Public Property LineWidth() As Integer
            Get
                Return _lineWidth
            End Get
            Set(ByVal value As Integer)
                _lineWidth = value : Changed()
            End Set
        End Property

        ''' <summary>An automatic linear range always takes in zero.</summary>
        Public Property StartFromZero() As Boolean
            Get
                Return _startFromZero
            End Get
            Set(ByVal value As Boolean)
                _startFromZero = value : Changed()
            End Set
        End Property

        ''' <summary>An automatic range is widened to whole intervals instead of ending at the data.</summary>
        Public Property Margin() As Boolean
            Get
                Return _margin
            End Get
            Set(ByVal value As Boolean)
                _margin = value : Changed()
            End Set
        End Property

        Public Property Logarithmic() As Boolean
            Get
                Return _logarithmic
            End Get
            Set(ByVal value As Boolean)
                _logarithmic = value : Changed()
            End Set
        End Property

        Public Property LogarithmBase() As Double
            Get
                Return _logarithmBase
            End Get
            Set(ByVal value As Double)
                _logarithmBase = value : Changed()
            End Set
        End Property

        ''' <summary>The lowest value shown; NaN means worked out from the data.</summary>
        Public Property Minimum() As Double
            Get
                Return _minimum
            End Get
            Set(ByVal value As Double)
                _minimum = value : Changed()
            End Set
        End Property

        ''' <summary>The highest value shown; NaN means worked out from the data.</summary>
        Public Property Maximum() As Double
            Get
                Return _maximum
            End Get
            Set(ByVal value As Double)
                _maximum = value : Changed()
            End Set
        End Property

        ''' <summary>Ends an automatic range on whole intervals even when Margin is off.</summary>
        Public Sub RoundAxisValues()
            _roundValues = True : Changed()
        End Sub

#Region " Scale "

        Private ReadOnly Property LogBase() As Double
            Get
                Return If(_logarithmBase > 1.0, _logarithmBase, 10.0)
            End Get
        End Property

        ''' <summary>The value on the drawing scale: its logarithm on a log axis (NaN if not above 0).</summary>
        Friend Function Transform(ByVal v As Double) As Double
            If Not _logarithmic Then Return v
            If v <= 0 Then Return Double.NaN
            Return Math.Log(v) / Math.Log(LogBase)
        End Function

        Friend Function Untransform(ByVal f As Double) As Double
            If Not _logarithmic Then Return f
            Return Math.Pow(LogBase, f)
        End Function

        Friend Function ValueToPixel(ByVal v As Double) As Single
            Dim f0 As Double = Transform(ScaleMinimum)
            Dim f1 As Double = Transform(ScaleMaximum)
            Dim t As Double = (Transform(v) - f0) / (f1 - f0)
            Dim p As Double = If(Vertical, PixelStart - t * PixelLength, PixelStart + t * PixelLength)
            If Double.IsNaN(p) Then Return Single.NaN
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, p)))
        End Function

        Friend Function PixelToValue(ByVal p As Single) As Double
            Dim f0 As Double = Transform(ScaleMinimum)
            Dim f1 As Double = Transform(ScaleMaximum)
            Dim t As Double = If(Vertical, (PixelStart - p) / PixelLength, (p - PixelStart) / PixelLength)
            Return Untransform(f0 + t * (f1 - f0))
        End Function

        ''' <summary>
        ''' Works out the whole range, the shown range (the zoomed view if any) and the major
        ''' intervals from the values plotted on this axis. spacing is the room one label needs,
        ''' in pixels, along the axis.
        ''' </summary>
        Friend Sub ComputeScale(ByVal values As IEnumerable(Of Double), ByVal isDate As Boolean, ByVal spacing As Single)
            Me.IsDate = isDate AndAlso Not _logarithmic
            Dim lo As Double = Double.PositiveInfinity
            Dim hi As Double = Double.NegativeInfinity
            For Each v As Double In values
                If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Continue For
                If _logarithmic AndAlso v <= 0 Then Continue For
                If v < lo Then lo = v
                If v > hi Then hi = v
            Next
            Dim hasData As Boolean = lo <= hi
            Dim count As Double = Math.Max(1.0, PixelLength / Math.Max(10.0F, spacing))
            Dim rounding As Boolean = Vertical OrElse _margin OrElse _roundValues

            If _logarithmic Then
                Dim b As Double = LogBase
                If Not hasData Then lo = 1 : hi = b
                lo = If(Double.IsNaN(_minimum) OrElse _minimum <= 0, Math.Pow(b, Math.Floor(Transform(lo) + 0.000000001)), _minimum)
                hi = If(Double.IsNaN(_maximum) OrElse _maximum <= 0, Math.Pow(b, Math.Ceiling(Transform(hi) - 0.000000001)), _maximum)
                If hi <= lo Then hi = lo * b
            ElseIf Me.IsDate Then
                If Not hasData Then lo = Date.Today.AddMonths(-12).ToOADate() : hi = Date.Today.ToOADate()
                If Not Double.IsNaN(_minimum) Then
                    lo = _minimum
                ElseIf rounding Then
                    Dim d As Date = Date.FromOADate(lo)
                    lo = New Date(d.Year, d.Month, 1).ToOADate()
                End If
                If Not Double.IsNaN(_maximum) Then
                    hi = _maximum
                ElseIf rounding Then
                    Dim d As Date = Date.FromOADate(hi)
                    Dim monthStart As New Date(d.Year, d.Month, 1)
                    If monthStart.ToOADate() < hi Then monthStart = monthStart.AddMonths(1)
                    hi = monthStart.ToOADate()
                End If
                If hi <= lo Then hi = lo + 1
            Else
                If Not hasData Then lo = 0 : hi = 1
                If _startFromZero AndAlso Double.IsNaN(_minimum) Then
                    If lo > 0 Then lo = 0
                    If hi < 0 Then hi = 0
                End If
                If Not Double.IsNaN(_minimum) Then lo = _minimum
                If Not Double.IsNaN(_maximum) Then hi = _maximum
                If hi <= lo Then
                    If Double.IsNaN(_maximum) Then hi = lo + If(lo = 0, 1.0, Math.Abs(lo) * 0.1) Else lo = hi - If(hi = 0, 1.0, Math.Abs(hi) * 0.1)
                End If
                Dim interval As Double = If(LabelStyle.Interval > 0, LabelStyle.Interval, NiceInterval(hi - lo, count))
                If rounding AndAlso Double.IsNaN(_minimum) Then lo = Math.Floor(lo / interval + 0.000000001) * interval
                If rounding AndAlso Double.IsNaN(_maximum) Then hi = Math.Ceiling(hi / interval - 0.000000001) * interval
            End If

            FullMinimum = lo
            FullMaximum = hi
            If View.IsZoomed Then
                ScaleMinimum = View.ViewMinimum
                ScaleMaximum = View.ViewMaximum
                If _logarithmic AndAlso ScaleMinimum <= 0 Then ScaleMinimum = lo
            Else
                ScaleMinimum = lo
                ScaleMaximum = hi
            End If
            MakeTicks(count)
        End Sub

        Private Sub MakeTicks(ByVal count As Double)
            Ticks.Clear()
            Dim lo As Double = ScaleMinimum
            Dim hi As Double = ScaleMaximum
            If _logarithmic Then
                Dim k0 As Double = Math.Ceiling(Transform(lo) - 0.000000001)
                Dim k1 As Double = Math.Floor(Transform(hi) + 0.000000001)
                Dim stepK As Double = Math.Max(1.0, Math.Ceiling((k1 - k0 + 1) / count))
                Dim k As Double = k0
                While k <= k1 AndAlso Ticks.Count < 200
                    Ticks.Add(Untransform(k))
                    k += stepK
                End While
                If Ticks.Count < 2 Then
                    ' Less than a decade shown: ticks at 1, 2 and 5 times the powers.
                    Ticks.Clear()
                    For kk As Double = k0 - 1 To k1
                        For Each m As Double In New Double() {1, 2, 5}
                            Dim v As Double = m * Untransform(kk)
                            If v >= lo * 0.999999 AndAlso v <= hi * 1.000001 Then Ticks.Add(v)
                        Next
                    Next
                End If
            ElseIf IsDate Then
                Dim spanDays As Double = hi - lo
                Dim gridType As DateTimeIntervalType = MajorGrid.IntervalType
                Dim months As Integer = 0
                If LabelStyle.Interval > 0 AndAlso (gridType = DateTimeIntervalType.Months OrElse gridType = DateTimeIntervalType.Years) Then
                    months = CInt(LabelStyle.Interval) * If(gridType = DateTimeIntervalType.Years, 12, 1)
                ElseIf spanDays / 30.4 >= 2 OrElse gridType = DateTimeIntervalType.Months OrElse gridType = DateTimeIntervalType.Years Then
                    For Each m As Integer In New Integer() {1, 2, 3, 6, 12, 24, 60, 120, 240, 600}
                        months = m
                        If spanDays / 30.4 / m <= count Then Exit For
                    Next
                    If gridType = DateTimeIntervalType.Years AndAlso months < 12 Then months = 12
                End If
                If months > 0 Then
                    Dim d As Date = Date.FromOADate(lo)
                    Dim t As New Date(d.Year, d.Month, 1)
                    If t.ToOADate() < lo Then t = t.AddMonths(1)
                    While (t.Year * 12 + t.Month - 1) Mod months <> 0
                        t = t.AddMonths(1)
                    End While
                    While t.ToOADate() <= hi + 0.000001 AndAlso Ticks.Count < 200
                        Ticks.Add(t.ToOADate())
                        t = t.AddMonths(months)
                    End While
                Else
                    Dim stepDays As Double = 1
                    For Each dd As Double In New Double() {1, 2, 7, 14}
                        stepDays = dd
                        If spanDays / dd <= count Then Exit For
                    Next
                    Dim v As Double = Math.Ceiling(lo / stepDays - 0.000000001) * stepDays
                    While v <= hi + 0.000001 AndAlso Ticks.Count < 200
                        Ticks.Add(v)
                        v += stepDays
                    End While
                End If
            Else
                Dim interval As Double = If(LabelStyle.Interval > 0 AndAlso Not View.IsZoomed, LabelStyle.Interval, NiceInterval(hi - lo, count))
                Dim v As Double = Math.Ceiling(lo / interval - 0.000000001) * interval
                While v <= hi + interval * 0.000001 AndAlso Ticks.Count < 500
                    Ticks.Add(If(Math.Abs(v) < interval * 0.000000001, 0.0, v))
                    v += interval
                End While
            End If
        End Sub

        ''' <summary>1, 2 or 5 times a power of ten, giving at most about count intervals over range.</summary>
        Private Shared Function NiceInterval(ByVal range As Double, ByVal count As Double) As Double
            If range <= 0 OrElse Double.IsNaN(range) OrElse Double.IsInfinity(range) Then Return 1
            Dim raw As Double = range / Math.Max(1.0, count)
            Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each m As Double In New Double() {1, 2, 5, 10}
                If m * mag >= raw * 0.999999 Then Return m * mag
            Next
            Return 10 * mag
        End Function

        ''' <summary>The text of a label: a date on a date axis, else the number, with LabelStyle.Format.</summary>
        Friend Function FormatLabel(ByVal v As Double) As String
            Dim fmt As String = LabelStyle.Format
            If IsDate Then
                Return Date.FromOADate(v).ToString(If(fmt = "", "d", fmt))
            End If
            If fmt <> "" Then Return v.ToString(fmt)
            Return Math.Round(v, 12).ToString("G10")
        End Function

#End Region
    End Class

#End Region

#Region " Chart area, legend "

    ''' <summary>A named part with a background (a colour, or a gradient to a second colour) and a shadow.</summary>
    Public MustInherit Class FilledChartElement
        Inherits NamedChartElement

        Private _backColor As Color = Color.Transparent
        Private _backGradientEndColor As Color = Color.Empty
        Private _backGradientType As GradientType = GradientType.None
        Private _shadowOffset As Integer

        Public Property BackColor() As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value : Changed()
            End Set
        End Property

        Public Property BackGradientEndColor() As Color
            Get
                Return _backGradientEndColor
            End Get
            Set(ByVal value As Color)
                _backGradientEndColor = value : Changed()
            End Set
        End Property

        Public Property BackGradientType() As GradientType
            Get
                Return _backGradientType
            End Get
            Set(ByVal value As GradientType)
                _backGradientType = value : Changed()
            End Set
        End Property

        Public Property ShadowOffset() As Integer
            Get
                Return _shadowOffset
            End Get
            Set(ByVal value As Integer)
                _shadowOffset = value : Changed()
            End Set
        End Property
    End Class

    Public Class ChartArea
        Inherits FilledChartElement

        Public Sub New()
            AxisX = New Axis(False) With {.ParentElement = Me}
            AxisX2 = New Axis(False) With {.ParentElement = Me}
            AxisY = New Axis(True) With {.ParentElement = Me}
            AxisY2 = New Axis(True) With {.ParentElement = Me}
            Position = New ElementPosition With {.ParentElement = Me}
            InnerPlotPosition = New ElementPosition With {.ParentElement = Me}
            CursorX = New ChartCursor With {.ParentElement = Me}
            CursorY = New ChartCursor With {.ParentElement = Me}
        End Sub

        Public ReadOnly Property AxisX() As Axis
        ''' <summary>The top axis; no series of this program is plotted on it, so it is not drawn.</summary>
        Public ReadOnly Property AxisX2() As Axis
        Public ReadOnly Property AxisY() As Axis
        ''' <summary>The right-hand axis, drawn when an enabled series has YAxisType Secondary.</summary>
        Public ReadOnly Property AxisY2() As Axis
        Public ReadOnly Property Position() As ElementPosition
        Public ReadOnly Property InnerPlotPosition() As ElementPosition
        Public ReadOnly Property CursorX() As ChartCursor
        Public ReadOnly Property CursorY() As ChartCursor
    End Class

    ''' <summary>Lists the enabled series that have ShowInLegend, each with its line and marker.</summary>
    Public Class Legend
        Inherits FilledChartElement

        Private _alignment As StringAlignment = StringAlignment.Near
        Private _docking As LegendDocking = LegendDocking.Right
        Private _legendStyle As LegendStyle = LegendStyle.Table
        Private _insideChartArea As String = ""
        Private _font As Font = New Font("Microsoft Sans Serif", 8.0F)
        Private _borderColor As Color = Color.Black
        Private _borderWidth As Integer = 1
        Private _borderStyle As ChartDashStyle = ChartDashStyle.NotSet
        Private _equallySpacedItems As Boolean

        Public Sub New()
            Position = New ElementPosition With {.ParentElement = Me}
        End Sub

        Public ReadOnly Property Position() As ElementPosition
        ''' <summary>Kept for the callers; text is never shrunk.</summary>
        Public Property AutoFitText() As Boolean

        ''' <summary>Where along the docked side the legend sits: Near (left/top), Center or Far.</summary>
        Public Property Alignment() As StringAlignment
            Get
                Return _alignment
            End Get
            Set(ByVal value As StringAlignment)
                _alignment = value : Changed()
            End Set
        End Property

        Public Property Docking() As LegendDocking
            Get
                Return _docking
            End Get
            Set(ByVal value As LegendDocking)
                _docking = value : Changed()
            End Set
        End Property

        ''' <summary>Row: items side by side; Column: one under another; Table: as many columns as fit.</summary>
        Public Property LegendStyle() As LegendStyle
            Get
                Return _legendStyle
            End Get
            Set(ByVal value As LegendStyle)
                _legendStyle = value : Changed()
            End Set
        End Property

        ''' <summary>The name of the chart area whose plot holds the legend; "" puts it outside, beside the areas.</summary>
        Public Property InsideChartArea() As String
            Get
                Return _insideChartArea
            End Get
            Set(ByVal value As String)
                _insideChartArea = If(value, "") : Changed()
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value : Changed()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value : Changed()
            End Set
        End Property

        Public Property BorderWidth() As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = value : Changed()
            End Set
        End Property

        Public Property BorderStyle() As ChartDashStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                _borderStyle = value : Changed()
            End Set
        End Property

        ''' <summary>All items get the width of the widest one.</summary>
        Public Property EquallySpacedItems() As Boolean
            Get
                Return _equallySpacedItems
            End Get
            Set(ByVal value As Boolean)
                _equallySpacedItems = value : Changed()
            End Set
        End Property
    End Class

#End Region

#Region " Series and points "

    Public Class DataPoint
        Inherits ChartElement

        Private _showLabelAsValue As Boolean

        Friend Sub New(ByVal xValue As Double, ByVal yValues() As Double)
            Me.XValue = xValue
            Me.YValues = yValues
        End Sub

        ''' <summary>The X value; a date is held as its OLE Automation date (Date.ToOADate).</summary>
        Public Property XValue() As Double
        Public Property YValues() As Double()

        ''' <summary>A point whose first Y value is NaN is not drawn: lines break at it.</summary>
        Friend ReadOnly Property IsEmpty() As Boolean
            Get
                Return YValues Is Nothing OrElse YValues.Length = 0 OrElse Double.IsNaN(YValues(0))
            End Get
        End Property

        ''' <summary>Writes the Y value beside the drawn point.</summary>
        Public Property ShowLabelAsValue() As Boolean
            Get
                Return _showLabelAsValue
            End Get
            Set(ByVal value As Boolean)
                _showLabelAsValue = value : Changed()
            End Set
        End Property
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly _series As Series
        Friend HasDateX As Boolean

        Friend Sub New(ByVal series As Series)
            _series = series
        End Sub

        ''' <summary>
        ''' Adds a point. X may be a Date (kept as Date.ToOADate) or a number; each Y is a number,
        ''' and NaN or Nothing makes an empty point, drawn as a gap. Returns the new point's index.
        ''' </summary>
        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue() As Object) As Integer
            Dim x As Double
            If TypeOf xValue Is Date Then
                x = CDate(xValue).ToOADate()
                HasDateX = True
            ElseIf xValue IsNot Nothing AndAlso Not TypeOf xValue Is DBNull AndAlso IsNumeric(xValue) Then
                x = CDbl(xValue)
            Else
                x = Count + 1
            End If
            Dim ys(Math.Max(0, If(yValue Is Nothing, 0, yValue.Length) - 1)) As Double
            For i As Integer = 0 To ys.Length - 1
                ys(i) = ToDouble(If(yValue Is Nothing OrElse i >= yValue.Length, Nothing, yValue(i)))
            Next
            Add(New DataPoint(x, ys))
            Return Count - 1
        End Function

        Private Shared Function ToDouble(ByVal v As Object) As Double
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Double.NaN
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            If IsNumeric(v) Then Return CDbl(v)
            Return Double.NaN
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            item.ParentElement = _series
            _series.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _series.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits NamedChartElement

        Private _type As SeriesChartType = SeriesChartType.Line
        Private _color As Color = Color.Empty
        Private _borderWidth As Integer = 1
        Private _markerStyle As MarkerStyle = MarkerStyle.None
        Private _markerSize As Integer = 5
        Private _shadowOffset As Integer
        Private _enabled As Boolean = True
        Private _showInLegend As Boolean = True
        Private _legendText As String = ""
        Private _yAxisType As AxisType = AxisType.Primary
        Private _xValueType As ChartValueTypes = ChartValueTypes.Auto

        Friend Sub New(ByVal name As String)
            Points = New DataPointCollection(Me)
            Me.Name = name
        End Sub

        Public ReadOnly Property Points() As DataPointCollection

        ''' <summary>Point: markers only (a circle when MarkerStyle is None); Line and StepLine join the points.</summary>
        Public Property Type() As SeriesChartType
            Get
                Return _type
            End Get
            Set(ByVal value As SeriesChartType)
                _type = value : Changed()
            End Set
        End Property

        ''' <summary>Color.Empty takes the colour of the chart's palette for the series' position.</summary>
        Public Property Color() As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value : Changed()
            End Set
        End Property

        ''' <summary>The line width in pixels.</summary>
        Public Property BorderWidth() As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = value : Changed()
            End Set
        End Property

        Public Property MarkerStyle() As MarkerStyle
            Get
                Return _markerStyle
            End Get
            Set(ByVal value As MarkerStyle)
                _markerStyle = value : Changed()
            End Set
        End Property

        ''' <summary>The marker's width and height in pixels.</summary>
        Public Property MarkerSize() As Integer
            Get
                Return _markerSize
            End Get
            Set(ByVal value As Integer)
                _markerSize = value : Changed()
            End Set
        End Property

        ''' <summary>A grey copy of the line is drawn this many pixels down and right.</summary>
        Public Property ShadowOffset() As Integer
            Get
                Return _shadowOffset
            End Get
            Set(ByVal value As Integer)
                _shadowOffset = value : Changed()
            End Set
        End Property

        ''' <summary>A disabled series is neither drawn, nor in the legend, nor counted in the axis ranges.</summary>
        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property

        Public Property ShowInLegend() As Boolean
            Get
                Return _showInLegend
            End Get
            Set(ByVal value As Boolean)
                _showInLegend = value : Changed()
            End Set
        End Property

        ''' <summary>The legend's text for the series; "" shows the name.</summary>
        Public Property LegendText() As String
            Get
                Return _legendText
            End Get
            Set(ByVal value As String)
                _legendText = If(value, "") : Changed()
            End Set
        End Property

        Public Property YAxisType() As AxisType
            Get
                Return _yAxisType
            End Get
            Set(ByVal value As AxisType)
                _yAxisType = value : Changed()
            End Set
        End Property

        ''' <summary>Date shows the X values as dates; Auto does so when Date X values were added.</summary>
        Public Property XValueType() As ChartValueTypes
            Get
                Return _xValueType
            End Get
            Set(ByVal value As ChartValueTypes)
                _xValueType = value : Changed()
            End Set
        End Property

        Friend ReadOnly Property HasDateX() As Boolean
            Get
                If _xValueType = ChartValueTypes.Date Then Return True
                Return _xValueType = ChartValueTypes.Auto AndAlso Points.HasDateX
            End Get
        End Property
    End Class

#End Region

#Region " Hit test and event arguments "

    ''' <summary>What lies under a pixel of the chart. PointIndex is -1 unless a data point was hit.</summary>
    Public Class HitTestResult
        Friend Sub New(ByVal elementType As ChartElementType, ByVal area As ChartArea, ByVal axis As Axis, ByVal series As Series, ByVal pointIndex As Integer)
            ChartElementType = elementType
            ChartArea = area
            Me.Axis = axis
            Me.Series = series
            Me.PointIndex = pointIndex
        End Sub

        Public ReadOnly Property ChartElementType() As ChartElementType
        Public ReadOnly Property Series() As Series
        Public ReadOnly Property PointIndex() As Integer
        Friend ReadOnly Property ChartArea() As ChartArea
        Friend ReadOnly Property Axis() As Axis
    End Class

    ''' <summary>Raised while the mouse rests on the chart; a Text set by a handler is shown as a tooltip.</summary>
    Public Class ToolTipEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal x As Integer, ByVal y As Integer, ByVal text As String, ByVal result As HitTestResult)
            Me.X = x
            Me.Y = y
            Me.Text = text
            HitTestResult = result
        End Sub

        Public ReadOnly Property X() As Integer
        Public ReadOnly Property Y() As Integer
        Public Property Text() As String
        Public ReadOnly Property HitTestResult() As HitTestResult
    End Class

    ''' <summary>Raised when a button of an axis scroll bar is clicked. Handled stops the chart's own action.</summary>
    Public Class ScrollBarEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal axis As Axis, ByVal buttonType As ScrollBarButtonType)
            Me.Axis = axis
            Me.ButtonType = buttonType
        End Sub

        Friend ReadOnly Property Axis() As Axis
        Public ReadOnly Property ButtonType() As ScrollBarButtonType
        Public Property Handled() As Boolean
    End Class

#End Region

End Namespace
