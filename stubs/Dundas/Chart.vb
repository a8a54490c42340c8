' Stand-in for Dundas Chart for Windows Forms (Dundas.Charting.WinControl.Chart): a small working
' replacement written for UKFields from its callers. The control draws its chart areas, axes,
' series and legends itself with GDI+ (in OnPaint, and for SaveAsImage into a bitmap), keeps where
' each point was drawn for HitTest, zooms an axis on a mouse drag over the plot, shows a scroll bar
' with a zoom-reset button on a zoomed axis, and raises GetToolTipText while the mouse rests.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Namespace Dundas.Charting.WinControl

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private _backGradientEndColor As Color = Color.Empty
        Private _backGradientType As GradientType = GradientType.None
        Private _borderColor As Color = Color.Black
        Private _borderStyle As ChartDashStyle = ChartDashStyle.NotSet
        Private _borderWidth As Integer = 1
        Private _palette As ChartColorPalette = ChartColorPalette.None
        Private _antiAliasing As AntiAliasing = AntiAliasing.All

        ' Layout of the last drawing, used by hit testing and the mouse.
        Private _version As Integer
        Private _layoutVersion As Integer = -1
        Private _layoutSize As Size
        Private ReadOnly _areaLayouts As New List(Of AreaLayout)
        Private ReadOnly _seriesLayouts As New List(Of SeriesLayout)
        Private ReadOnly _legendLayouts As New List(Of RectangleF)

        ' Mouse state.
        Private _selectArea As AreaLayout
        Private _selectStart As Point
        Private _selectEnd As Point
        Private _dragAxis As Axis
        Private _dragLayout As AreaLayout
        Private _dragStart As Point
        Private _dragViewMin As Double
        Private _dragViewMax As Double
        Private ReadOnly _toolTip As New ToolTip()
        Private WithEvents _hoverTimer As New Timer() With {.Interval = 500}
        Private _hoverPoint As Point = New Point(-1, -1)
        Private _toolTipShown As Boolean

        Private Class AreaLayout
            Public Area As ChartArea
            Public Plot As RectangleF
            Public Y2Used As Boolean
            Public XBar, XReset, XThumb, YBar, YReset, YThumb As RectangleF
        End Class

        Private Class SeriesLayout
            Public Series As Series
            Public Layout As AreaLayout
            Public Pixels() As PointF
            Public Tolerance As Single
        End Class

        Private Class LegendItem
            Public Series As Series
            Public Color As Color
            Public Text As String
        End Class

        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)
        Public Event AxisScrollBarClicked As EventHandler(Of ScrollBarEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            ChartAreas = New ChartAreaCollection(Me)
            Legends = New LegendCollection(Me)
            Series = New SeriesCollection(Me)
            BackColor = Color.White
        End Sub

#Region " Properties "

        Public ReadOnly Property ChartAreas() As ChartAreaCollection
        Public ReadOnly Property Legends() As LegendCollection
        Public ReadOnly Property Series() As SeriesCollection
        ''' <summary>Kept for the callers: the drawn points are always recorded anew at each drawing.</summary>
        Public Property AlwaysRecreateHotregions() As Boolean

        ''' <summary>The colours taken by series whose Color is not set.</summary>
        Public Property Palette() As ChartColorPalette
            Get
                Return _palette
            End Get
            Set(ByVal value As ChartColorPalette)
                _palette = value : ElementChanged()
            End Set
        End Property

        Public Property BackGradientEndColor() As Color
            Get
                Return _backGradientEndColor
            End Get
            Set(ByVal value As Color)
                _backGradientEndColor = value : ElementChanged()
            End Set
        End Property

        ''' <summary>The background runs from BackColor to BackGradientEndColor in this pattern.</summary>
        Public Property BackGradientType() As GradientType
            Get
                Return _backGradientType
            End Get
            Set(ByVal value As GradientType)
                _backGradientType = value : ElementChanged()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value : ElementChanged()
            End Set
        End Property

        ''' <summary>The line style of the border round the whole chart; NotSet draws none.</summary>
        Public Shadows Property BorderStyle() As ChartDashStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                _borderStyle = value : ElementChanged()
            End Set
        End Property

        Public Property BorderWidth() As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = value : ElementChanged()
            End Set
        End Property

        ''' <summary>Graphics smooths lines and markers, Text smooths text.</summary>
        Public Property AntiAliasing() As AntiAliasing
            Get
                Return _antiAliasing
            End Get
            Set(ByVal value As AntiAliasing)
                _antiAliasing = value : ElementChanged()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ElementChanged()
        End Sub

        ''' <summary>Called by every part of the chart when it changes: the chart is laid out and drawn again.</summary>
        Friend Sub ElementChanged()
            _version += 1
            If IsHandleCreated Then Invalidate()
        End Sub

        ''' <summary>Axis ranges are always worked out again from the data at the next drawing.</summary>
        Public Sub ResetAutoValues()
            ElementChanged()
        End Sub

#End Region

#Region " Images and hit testing "

        ''' <summary>Draws the chart, at its current size, into an image file.</summary>
        Public Sub SaveAsImage(ByVal fileName As String, ByVal format As ChartImageFormat)
            Using bmp As Bitmap = RenderBitmap()
                bmp.Save(fileName, ToImageFormat(format))
            End Using
        End Sub

        ''' <summary>Draws the chart into a stream as an image; the stream is left at the image's start.</summary>
        Public Sub SaveAsImage(ByVal imageStream As Stream, ByVal format As ChartImageFormat)
            Dim start As Long = If(imageStream.CanSeek, imageStream.Position, 0)
            Using bmp As Bitmap = RenderBitmap()
                bmp.Save(imageStream, ToImageFormat(format))
            End Using
            If imageStream.CanSeek Then imageStream.Position = start
        End Sub

        Private Shared Function ToImageFormat(ByVal format As ChartImageFormat) As ImageFormat
            Select Case format
                Case ChartImageFormat.Bmp : Return ImageFormat.Bmp
                Case ChartImageFormat.Jpeg : Return ImageFormat.Jpeg
                ' Every ChartImageFormat other than Bmp and Jpeg is saved as PNG in this stub,
                ' unlike Dundas Chart, which writes the image in the format asked for, such as Gif
                ' or Emf.
                Case Else : Return ImageFormat.Png
            End Select
        End Function

        Private Function RenderBitmap() As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height), PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Render(g, New Rectangle(0, 0, bmp.Width, bmp.Height), False)
            End Using
            Return bmp
        End Function

        Private Sub EnsureLayout()
            If _layoutVersion = _version AndAlso _layoutSize = ClientSize Then Return
            RenderBitmap().Dispose()
        End Sub

        ''' <summary>
        ''' What is drawn at (x, y) in client pixels: a data point (with its series and index) when
        ''' the pixel is on a drawn point or on the line drawn for it, else the scroll bar, legend,
        ''' plot or chart area, or Nothing. Series drawn later lie on top and are found first.
        ''' </summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitTestResult
            EnsureLayout()
            For Each al As AreaLayout In _areaLayouts
                If al.XReset.Contains(x, y) Then Return New HitTestResult(ChartElementType.ScrollBarZoomReset, al.Area, al.Area.AxisX, Nothing, -1)
                If al.YReset.Contains(x, y) Then Return New HitTestResult(ChartElementType.ScrollBarZoomReset, al.Area, al.Area.AxisY, Nothing, -1)
                If al.XThumb.Contains(x, y) Then Return New HitTestResult(ChartElementType.ScrollBarThumbTracker, al.Area, al.Area.AxisX, Nothing, -1)
                If al.YThumb.Contains(x, y) Then Return New HitTestResult(ChartElementType.ScrollBarThumbTracker, al.Area, al.Area.AxisY, Nothing, -1)
            Next
            Dim p As New PointF(x, y)
            For i As Integer = _seriesLayouts.Count - 1 To 0 Step -1
                Dim sl As SeriesLayout = _seriesLayouts(i)
                Dim plot As RectangleF = sl.Layout.Plot
                plot.Inflate(sl.Tolerance, sl.Tolerance)
                If Not plot.Contains(p) Then Continue For
                Dim best As Integer = -1
                Dim bestDistance As Single = sl.Tolerance
                For k As Integer = 0 To sl.Pixels.Length - 1
                    If Single.IsNaN(sl.Pixels(k).X) Then Continue For
                    Dim d As Single = Distance(p, sl.Pixels(k))
                    If d <= bestDistance Then best = k : bestDistance = d
                Next
                If best < 0 AndAlso sl.Series.Type <> SeriesChartType.Point Then
                    Dim lineTolerance As Single = sl.Series.BorderWidth / 2.0F + 3
                    For k As Integer = 0 To sl.Pixels.Length - 2
                        Dim a As PointF = sl.Pixels(k)
                        Dim b As PointF = sl.Pixels(k + 1)
                        If Single.IsNaN(a.X) OrElse Single.IsNaN(b.X) Then Continue For
                        If sl.Series.Type = SeriesChartType.StepLine Then
                            ' The level part belongs to the left point, the rise to the right one.
                            If SegmentDistance(p, a, New PointF(b.X, a.Y)) <= lineTolerance Then best = k : Exit For
                            If SegmentDistance(p, New PointF(b.X, a.Y), b) <= lineTolerance Then best = k + 1 : Exit For
                        ElseIf SegmentDistance(p, a, b) <= lineTolerance Then
                            best = If(Distance(p, a) <= Distance(p, b), k, k + 1) : Exit For
                        End If
                    Next
                End If
                If best >= 0 Then Return New HitTestResult(ChartElementType.DataPoint, sl.Layout.Area, Nothing, sl.Series, best)
            Next
            For Each r As RectangleF In _legendLayouts
                If r.Contains(p) Then Return New HitTestResult(ChartElementType.LegendArea, Nothing, Nothing, Nothing, -1)
            Next
            For Each al As AreaLayout In _areaLayouts
                If al.Plot.Contains(p) Then Return New HitTestResult(ChartElementType.PlottingArea, al.Area, Nothing, Nothing, -1)
            Next
            Return New HitTestResult(ChartElementType.Nothing, Nothing, Nothing, Nothing, -1)
        End Function

        Private Shared Function Distance(ByVal a As PointF, ByVal b As PointF) As Single
            Return CSng(Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2))
        End Function

        Private Shared Function SegmentDistance(ByVal p As PointF, ByVal a As PointF, ByVal b As PointF) As Single
            Dim dx As Single = b.X - a.X
            Dim dy As Single = b.Y - a.Y
            Dim len2 As Single = dx * dx + dy * dy
            If len2 = 0 Then Return Distance(p, a)
            Dim t As Single = Math.Max(0, Math.Min(1, ((p.X - a.X) * dx + (p.Y - a.Y) * dy) / len2))
            Return Distance(p, New PointF(a.X + t * dx, a.Y + t * dy))
        End Function

#End Region

#Region " Drawing "

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Render(e.Graphics, ClientRectangle, True)
            MyBase.OnPaint(e)
        End Sub

        Private Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal onScreen As Boolean)
            _areaLayouts.Clear()
            _seriesLayouts.Clear()
            _legendLayouts.Clear()
            _layoutVersion = _version
            _layoutSize = ClientSize

            g.SmoothingMode = If((_antiAliasing And AntiAliasing.Graphics) <> 0, SmoothingMode.AntiAlias, SmoothingMode.None)
            g.TextRenderingHint = If((_antiAliasing And AntiAliasing.Text) <> 0, Drawing.Text.TextRenderingHint.AntiAlias, Drawing.Text.TextRenderingHint.SystemDefault)

            Dim whole As New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height)
            FillBack(g, whole, BackColor, _backGradientEndColor, _backGradientType)
            Dim content As RectangleF = whole
            Using pen As Pen = MakePen(_borderColor, _borderWidth, _borderStyle)
                If pen IsNot Nothing Then
                    g.DrawRectangle(pen, whole.X + _borderWidth / 2.0F, whole.Y + _borderWidth / 2.0F, whole.Width - _borderWidth - 1, whole.Height - _borderWidth - 1)
                    content.Inflate(-_borderWidth, -_borderWidth)
                End If
            End Using
            content.Inflate(-6, -6)

            ' Legends outside the chart areas take their room first.
            Dim items As List(Of LegendItem) = GetLegendItems()
            Dim placed As New List(Of KeyValuePair(Of Legend, RectangleF))
            Dim inside As New List(Of Legend)
            For Each lg As Legend In Legends
                If items.Count = 0 Then Exit For
                If Not lg.Position.Auto Then
                    placed.Add(New KeyValuePair(Of Legend, RectangleF)(lg, lg.Position.ToRectangle(whole)))
                ElseIf lg.InsideChartArea <> "" AndAlso ChartAreas.GetIndex(lg.InsideChartArea) >= 0 Then
                    inside.Add(lg)
                Else
                    Dim r As RectangleF = DockLegend(g, lg, items, content)
                    placed.Add(New KeyValuePair(Of Legend, RectangleF)(lg, r))
                    Select Case lg.Docking
                        Case LegendDocking.Top : content = RectangleF.FromLTRB(content.Left, r.Bottom + 4, content.Right, content.Bottom)
                        Case LegendDocking.Bottom : content = RectangleF.FromLTRB(content.Left, content.Top, content.Right, r.Top - 4)
                        Case LegendDocking.Left : content = RectangleF.FromLTRB(r.Right + 4, content.Top, content.Right, content.Bottom)
                        Case Else : content = RectangleF.FromLTRB(content.Left, content.Top, r.Left - 4, content.Bottom)
                    End Select
                End If
            Next

            ' Chart areas with automatic positions share the rest, one above another. The series
            ' are plotted in the first area.
            Dim autoCount As Integer = 0
            For Each area As ChartArea In ChartAreas
                If area.Position.Auto Then autoCount += 1
            Next
            Dim autoIndex As Integer = 0
            For i As Integer = 0 To ChartAreas.Count - 1
                Dim area As ChartArea = ChartAreas(i)
                Dim areaRect As RectangleF
                If area.Position.Auto Then
                    Dim h As Single = content.Height / autoCount
                    areaRect = New RectangleF(content.X, content.Y + h * autoIndex, content.Width, h)
                    autoIndex += 1
                Else
                    areaRect = area.Position.ToRectangle(whole)
                End If
                Dim al As AreaLayout = LayoutArea(g, area, areaRect, i = 0)
                _areaLayouts.Add(al)
                ' Every enabled series is drawn in the first chart area, whichever area the series
                ' names, unlike Dundas Chart, which plots each series in the chart area given by
                ' its ChartArea property.
                DrawArea(g, al, If(i = 0, EnabledSeries(), New List(Of Series)), onScreen)
                For Each lg As Legend In inside
                    If lg.InsideChartArea = area.Name Then
                        Dim plot As RectangleF = al.Plot
                        plot.Inflate(-4, -4)
                        placed.Add(New KeyValuePair(Of Legend, RectangleF)(lg, DockLegend(g, lg, items, plot)))
                    End If
                Next
            Next

            For Each pair As KeyValuePair(Of Legend, RectangleF) In placed
                DrawLegend(g, pair.Key, items, pair.Value)
                _legendLayouts.Add(pair.Value)
            Next

            If onScreen AndAlso _selectArea IsNot Nothing Then
                Dim r As RectangleF = SelectionRectangle()
                Using br As New SolidBrush(Color.FromArgb(64, 51, 102, 255)), pen As New Pen(Color.FromArgb(160, 51, 102, 255))
                    g.FillRectangle(br, r)
                    g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
        End Sub

        Private Function EnabledSeries() As List(Of Series)
            Dim list As New List(Of Series)
            For Each s As Series In Series
                If s.Enabled Then list.Add(s)
            Next
            Return list
        End Function

        Private Function SeriesColor(ByVal s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Dim colors() As Color
            Select Case _palette
                Case ChartColorPalette.Light
                    colors = {Color.FromArgb(230, 180, 70), Color.FromArgb(120, 170, 220), Color.FromArgb(170, 210, 120), Color.FromArgb(220, 130, 130), Color.FromArgb(170, 140, 210), Color.FromArgb(120, 200, 200)}
                Case ChartColorPalette.Dewdrop
                    colors = {Color.FromArgb(60, 110, 190), Color.FromArgb(220, 90, 60), Color.FromArgb(90, 170, 80), Color.FromArgb(150, 80, 170), Color.FromArgb(230, 170, 40), Color.FromArgb(40, 160, 170)}
                Case Else
                    colors = {Color.Blue, Color.Red, Color.Green, Color.DarkOrange, Color.Purple, Color.Teal}
            End Select
            Return colors(Math.Max(0, Series.IndexOf(s)) Mod colors.Length)
        End Function

        Private Function LayoutArea(ByVal g As Graphics, ByVal area As ChartArea, ByVal areaRect As RectangleF, ByVal withSeries As Boolean) As AreaLayout
            Dim al As New AreaLayout With {.Area = area}
            Dim list As List(Of Series) = If(withSeries, EnabledSeries(), New List(Of Series))
            Dim xs As New List(Of Double), ys As New List(Of Double), y2s As New List(Of Double)
            Dim isDate As Boolean = False
            For Each s As Series In list
                If s.HasDateX Then isDate = True
                If s.YAxisType = AxisType.Secondary Then al.Y2Used = True
                Dim target As List(Of Double) = If(s.YAxisType = AxisType.Secondary, y2s, ys)
                For Each pt As DataPoint In s.Points
                    xs.Add(pt.XValue)
                    If Not pt.IsEmpty Then target.Add(pt.YValues(0))
                Next
            Next
            area.AxisX.InUse = True
            area.AxisY.InUse = True
            area.AxisY2.InUse = al.Y2Used
            area.AxisX2.InUse = False

            Dim plot As RectangleF
            If area.InnerPlotPosition.Auto Then
                plot = RectangleF.FromLTRB(areaRect.Left + 60, areaRect.Top + 10, areaRect.Right - If(al.Y2Used, 60, 20), areaRect.Bottom - 40)
            Else
                plot = area.InnerPlotPosition.ToRectangle(areaRect)
            End If
            For pass As Integer = 1 To 2
                plot = NormalizeRect(plot)
                SetScale(g, area.AxisX, xs, isDate, plot.Left, plot.Width)
                SetScale(g, area.AxisY, ys, False, plot.Bottom, plot.Height)
                SetScale(g, area.AxisY2, y2s, False, plot.Bottom, plot.Height)
                If Not area.InnerPlotPosition.Auto Then Exit For
                Dim xLabelHeight As Single = area.AxisX.LabelStyle.Font.GetHeight(g)
                Dim left As Single = areaRect.Left + LabelsWidth(g, area.AxisY) + 9 + TitleThickness(g, area.AxisY)
                Dim right As Single
                If al.Y2Used Then
                    right = areaRect.Right - LabelsWidth(g, area.AxisY2) - 9 - TitleThickness(g, area.AxisY2)
                Else
                    Dim lastLabel As String = If(area.AxisX.Ticks.Count > 0, area.AxisX.FormatLabel(area.AxisX.Ticks(area.AxisX.Ticks.Count - 1)), "")
                    right = areaRect.Right - Math.Max(10, g.MeasureString(lastLabel, area.AxisX.LabelStyle.Font).Width / 2)
                End If
                Dim top As Single = areaRect.Top + area.AxisY.LabelStyle.Font.GetHeight(g) / 2 + 4
                Dim bottom As Single = areaRect.Bottom - xLabelHeight - 9 - TitleThickness(g, area.AxisX)
                plot = RectangleF.FromLTRB(left, top, right, bottom)
            Next
            al.Plot = NormalizeRect(plot)

            ' Scroll bars along zoomed axes, inside the plot.
            If area.AxisX.View.IsZoomed Then
                Dim size As Single = area.AxisX.ScrollBar.Size
                al.XBar = New RectangleF(al.Plot.Left, al.Plot.Bottom - size, al.Plot.Width, size)
                al.XReset = New RectangleF(al.XBar.Left, al.XBar.Top, size, size)
                Dim track As New RectangleF(al.XReset.Right, al.XBar.Top, al.XBar.Width - size, size)
                Dim t0 As Single = ViewFraction(area.AxisX, area.AxisX.ScaleMinimum)
                Dim t1 As Single = ViewFraction(area.AxisX, area.AxisX.ScaleMaximum)
                al.XThumb = New RectangleF(track.Left + t0 * track.Width, track.Top + 1, Math.Max(6, (t1 - t0) * track.Width), size - 2)
            End If
            If area.AxisY.View.IsZoomed Then
                Dim size As Single = area.AxisY.ScrollBar.Size
                al.YBar = New RectangleF(al.Plot.Left, al.Plot.Top, size, al.Plot.Height)
                al.YReset = New RectangleF(al.YBar.Left, al.YBar.Top, size, size)
                Dim track As New RectangleF(al.YBar.Left, al.YReset.Bottom, size, al.YBar.Height - size)
                Dim t0 As Single = ViewFraction(area.AxisY, area.AxisY.ScaleMinimum)
                Dim t1 As Single = ViewFraction(area.AxisY, area.AxisY.ScaleMaximum)
                al.YThumb = New RectangleF(track.Left + 1, track.Bottom - t1 * track.Height, size - 2, Math.Max(6, (t1 - t0) * track.Height))
            End If
            Return al
        End Function

        Private Shared Function NormalizeRect(ByVal r As RectangleF) As RectangleF
            Return New RectangleF(r.X, r.Y, Math.Max(10, r.Width), Math.Max(10, r.Height))
        End Function

        ''' <summary>Where v lies in the whole range of the axis, from 0 to 1.</summary>
        Private Shared Function ViewFraction(ByVal axis As Axis, ByVal v As Double) As Single
            Dim f0 As Double = axis.Transform(axis.FullMinimum)
            Dim f1 As Double = axis.Transform(axis.FullMaximum)
            If f1 = f0 Then Return 0
            Return CSng(Math.Max(0, Math.Min(1, (axis.Transform(v) - f0) / (f1 - f0))))
        End Function

        Private Shared Sub SetScale(ByVal g As Graphics, ByVal axis As Axis, ByVal values As List(Of Double), ByVal isDate As Boolean, ByVal start As Single, ByVal length As Single)
            axis.PixelStart = start
            axis.PixelLength = Math.Max(1, length)
            Dim spacing As Single
            If axis.Vertical Then
                spacing = axis.LabelStyle.Font.GetHeight(g) * 2.5F
            Else
                ' Room for the widest label the data can give, plus a gap.
                Dim sample As String
                If isDate Then
                    sample = New Date(2000, 12, 28).ToString(If(axis.LabelStyle.Format = "", "d", axis.LabelStyle.Format))
                Else
                    Dim big As Double = 0
                    For Each v As Double In values
                        If Not Double.IsNaN(v) AndAlso Math.Abs(v) > big Then big = Math.Abs(v)
                    Next
                    sample = axis.FormatLabel(-big * 1.2)
                    If sample.Length < 4 Then sample = "0000"
                End If
                spacing = g.MeasureString(sample, axis.LabelStyle.Font).Width + 16
            End If
            axis.ComputeScale(values, isDate, spacing)
        End Sub

        Private Shared Function LabelsWidth(ByVal g As Graphics, ByVal axis As Axis) As Single
            Dim w As Single = 0
            For Each v As Double In axis.Ticks
                w = Math.Max(w, g.MeasureString(axis.FormatLabel(v), axis.LabelStyle.Font).Width)
            Next
            Return w
        End Function

        Private Shared Function TitleThickness(ByVal g As Graphics, ByVal axis As Axis) As Single
            If axis.Title = "" Then Return 0
            Return axis.TitleFont.GetHeight(g) + 4
        End Function

        Private Sub DrawArea(ByVal g As Graphics, ByVal al As AreaLayout, ByVal list As List(Of Series), ByVal onScreen As Boolean)
            Dim area As ChartArea = al.Area
            Dim plot As RectangleF = al.Plot
            If area.ShadowOffset > 0 Then
                Using br As New SolidBrush(Color.FromArgb(64, Color.Black))
                    g.FillRectangle(br, plot.X + area.ShadowOffset, plot.Y + area.ShadowOffset, plot.Width, plot.Height)
                End Using
            End If
            FillBack(g, plot, area.BackColor, area.BackGradientEndColor, area.BackGradientType)

            ' Grid lines.
            DrawGrid(g, area.AxisX, plot)
            DrawGrid(g, area.AxisY, plot)
            If al.Y2Used Then DrawGrid(g, area.AxisY2, plot)

            ' Series, clipped to the plot.
            Dim oldClip As Region = g.Clip
            Dim clip As RectangleF = plot
            clip.Inflate(1, 1)
            g.SetClip(clip)
            For Each s As Series In list
                DrawSeries(g, al, s)
            Next
            ' Cursor lines where the user clicked.
            Using pen As New Pen(area.CursorX.LineColor)
                If area.CursorX.UserEnabled AndAlso Not Double.IsNaN(area.CursorX.Position) Then
                    Dim x As Single = area.AxisX.ValueToPixel(area.CursorX.Position)
                    If Not Single.IsNaN(x) Then g.DrawLine(pen, x, plot.Top, x, plot.Bottom)
                End If
            End Using
            Using pen As New Pen(area.CursorY.LineColor)
                If area.CursorY.UserEnabled AndAlso Not Double.IsNaN(area.CursorY.Position) Then
                    Dim y As Single = area.AxisY.ValueToPixel(area.CursorY.Position)
                    If Not Single.IsNaN(y) Then g.DrawLine(pen, plot.Left, y, plot.Right, y)
                End If
            End Using
            g.Clip = oldClip

            ' Axis lines, tick marks, labels and titles.
            DrawAxis(g, area.AxisX, plot.Bottom, plot)
            DrawAxis(g, area.AxisY, plot.Left, plot)
            If al.Y2Used Then DrawAxis(g, area.AxisY2, plot.Right, plot)

            DrawScrollBar(g, area.AxisX, al.XBar, al.XReset, al.XThumb, False)
            DrawScrollBar(g, area.AxisY, al.YBar, al.YReset, al.YThumb, True)
        End Sub

        Private Shared Sub DrawGrid(ByVal g As Graphics, ByVal axis As Axis, ByVal plot As RectangleF)
            Using pen As Pen = MakePen(axis.MajorGrid.LineColor, axis.MajorGrid.LineWidth, axis.MajorGrid.LineStyle)
                If pen Is Nothing Then Return
                For Each v As Double In axis.Ticks
                    Dim p As Single = axis.ValueToPixel(v)
                    If Single.IsNaN(p) Then Continue For
                    If axis.Vertical Then
                        If p >= plot.Top - 0.5 AndAlso p <= plot.Bottom + 0.5 Then g.DrawLine(pen, plot.Left, p, plot.Right, p)
                    Else
                        If p >= plot.Left - 0.5 AndAlso p <= plot.Right + 0.5 Then g.DrawLine(pen, p, plot.Top, p, plot.Bottom)
                    End If
                Next
            End Using
        End Sub

        ''' <summary>Draws the axis line at position (a y for the X axis, an x for Y axes) with its ticks, labels and title.</summary>
        Private Shared Sub DrawAxis(ByVal g As Graphics, ByVal axis As Axis, ByVal position As Single, ByVal plot As RectangleF)
            Dim rightSide As Boolean = axis.Vertical AndAlso position > plot.Left + plot.Width / 2
            Using pen As Pen = MakePen(axis.LineColor, axis.LineWidth, axis.LineStyle)
                If pen IsNot Nothing Then
                    If axis.Vertical Then g.DrawLine(pen, position, plot.Top, position, plot.Bottom) Else g.DrawLine(pen, plot.Left, position, plot.Right, position)
                End If
            End Using
            Dim font As Font = axis.LabelStyle.Font
            Dim tickPen As Pen = MakePen(axis.LineColor, Math.Max(1, axis.LineWidth), ChartDashStyle.Solid)
            Dim extent As Single = 0
            Using brush As New SolidBrush(axis.LabelStyle.FontColor)
                For Each v As Double In axis.Ticks
                    Dim p As Single = axis.ValueToPixel(v)
                    If Single.IsNaN(p) Then Continue For
                    Dim text As String = axis.FormatLabel(v)
                    Dim size As SizeF = g.MeasureString(text, font)
                    If axis.Vertical Then
                        If p < plot.Top - 0.5 OrElse p > plot.Bottom + 0.5 Then Continue For
                        If tickPen IsNot Nothing Then g.DrawLine(tickPen, position, p, position + If(rightSide, 5, -5), p)
                        Dim x As Single = If(rightSide, position + 7, position - 7 - size.Width)
                        g.DrawString(text, font, brush, x, p - size.Height / 2)
                        extent = Math.Max(extent, size.Width)
                    Else
                        If p < plot.Left - 0.5 OrElse p > plot.Right + 0.5 Then Continue For
                        If tickPen IsNot Nothing Then g.DrawLine(tickPen, p, position, p, position + 5)
                        g.DrawString(text, font, brush, p - size.Width / 2, position + 7)
                        extent = Math.Max(extent, size.Height)
                    End If
                Next
            End Using
            If tickPen IsNot Nothing Then tickPen.Dispose()

            If axis.Title = "" Then Return
            Using brush As New SolidBrush(axis.TitleColor), sf As New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                Dim h As Single = axis.TitleFont.GetHeight(g)
                If Not axis.Vertical Then
                    g.DrawString(axis.Title, axis.TitleFont, brush, New RectangleF(plot.Left, position + 9 + extent, plot.Width, h + 2), sf)
                Else
                    Dim cx As Single = If(rightSide, position + 9 + extent + h / 2, position - 9 - extent - h / 2)
                    Dim state As GraphicsState = g.Save()
                    g.TranslateTransform(cx, plot.Top + plot.Height / 2)
                    g.RotateTransform(If(rightSide, 90, -90))
                    g.DrawString(axis.Title, axis.TitleFont, brush, New RectangleF(-plot.Height / 2, -h / 2, plot.Height, h + 2), sf)
                    g.Restore(state)
                End If
            End Using
        End Sub

        Private Shared Sub DrawScrollBar(ByVal g As Graphics, ByVal axis As Axis, ByVal bar As RectangleF, ByVal reset As RectangleF, ByVal thumb As RectangleF, ByVal vertical As Boolean)
            If bar.Width <= 0 Then Return
            Dim sb As AxisScrollBar = axis.ScrollBar
            Using back As New SolidBrush(sb.BackColor), button As New SolidBrush(sb.ButtonColor), pen As New Pen(sb.LineColor)
                g.FillRectangle(back, bar)
                g.DrawRectangle(pen, bar.X, bar.Y, bar.Width, bar.Height)
                g.FillRectangle(button, thumb)
                g.DrawRectangle(pen, thumb.X, thumb.Y, thumb.Width, thumb.Height)
                g.FillRectangle(button, reset)
                g.DrawRectangle(pen, reset.X, reset.Y, reset.Width, reset.Height)
                ' The reset button shows a minus sign: zoom out.
                Dim cy As Single = reset.Top + reset.Height / 2
                g.DrawLine(pen, reset.Left + 3, cy, reset.Right - 3, cy)
            End Using
        End Sub

        Private Sub DrawSeries(ByVal g As Graphics, ByVal al As AreaLayout, ByVal s As Series)
            Dim xAxis As Axis = al.Area.AxisX
            Dim yAxis As Axis = If(s.YAxisType = AxisType.Secondary, al.Area.AxisY2, al.Area.AxisY)
            Dim lineColor As Color = SeriesColor(s)
            Dim n As Integer = s.Points.Count
            Dim pixels(n - 1) As PointF
            For k As Integer = 0 To n - 1
                Dim pt As DataPoint = s.Points(k)
                Dim x As Single = Single.NaN, y As Single = Single.NaN
                If Not pt.IsEmpty Then
                    x = xAxis.ValueToPixel(pt.XValue)
                    y = yAxis.ValueToPixel(pt.YValues(0))
                End If
                pixels(k) = If(Single.IsNaN(x) OrElse Single.IsNaN(y), New PointF(Single.NaN, Single.NaN), New PointF(x, y))
            Next

            ' Runs of consecutive drawn points become lines; an empty point breaks the line.
            If s.Type <> SeriesChartType.Point Then
                Dim runs As New List(Of PointF())
                Dim run As New List(Of PointF)
                For k As Integer = 0 To n
                    If k < n AndAlso Not Single.IsNaN(pixels(k).X) Then
                        If s.Type = SeriesChartType.StepLine AndAlso run.Count > 0 Then run.Add(New PointF(pixels(k).X, run(run.Count - 1).Y))
                        run.Add(pixels(k))
                    Else
                        If run.Count > 1 Then runs.Add(run.ToArray())
                        run.Clear()
                    End If
                Next
                If s.ShadowOffset > 0 Then
                    Using pen As New Pen(Color.FromArgb(64, Color.Black), Math.Max(1, s.BorderWidth))
                        For Each r As PointF() In runs
                            Dim shifted(r.Length - 1) As PointF
                            For k As Integer = 0 To r.Length - 1
                                shifted(k) = New PointF(r(k).X + s.ShadowOffset, r(k).Y + s.ShadowOffset)
                            Next
                            g.DrawLines(pen, shifted)
                        Next
                    End Using
                End If
                Using pen As New Pen(lineColor, Math.Max(1, s.BorderWidth)) With {.LineJoin = LineJoin.Round}
                    For Each r As PointF() In runs
                        g.DrawLines(pen, r)
                    Next
                End Using
            End If

            Dim marker As MarkerStyle = s.MarkerStyle
            If marker = MarkerStyle.None AndAlso s.Type = SeriesChartType.Point Then marker = MarkerStyle.Circle
            Dim size As Single = Math.Max(1, s.MarkerSize)
            For k As Integer = 0 To n - 1
                If Single.IsNaN(pixels(k).X) Then Continue For
                If marker <> MarkerStyle.None Then DrawMarker(g, marker, pixels(k), size, lineColor)
            Next

            _seriesLayouts.Add(New SeriesLayout With {.Series = s, .Layout = al, .Pixels = pixels,
                               .Tolerance = Math.Max(If(marker <> MarkerStyle.None, size / 2, 0), s.BorderWidth / 2.0F) + 3})
        End Sub

        Friend Shared Sub DrawMarker(ByVal g As Graphics, ByVal style As MarkerStyle, ByVal c As PointF, ByVal size As Single, ByVal color As Color)
            Dim r As Single = size / 2
            Dim pts() As PointF
            Select Case style
                Case MarkerStyle.Square
                    pts = {New PointF(c.X - r, c.Y - r), New PointF(c.X + r, c.Y - r), New PointF(c.X + r, c.Y + r), New PointF(c.X - r, c.Y + r)}
                Case MarkerStyle.Circle
                    Using br As New SolidBrush(color), pen As New Pen(ControlPaint.Dark(color))
                        g.FillEllipse(br, c.X - r, c.Y - r, size, size)
                        g.DrawEllipse(pen, c.X - r, c.Y - r, size, size)
                    End Using
                    Return
                Case MarkerStyle.Diamond
                    pts = {New PointF(c.X, c.Y - r * 1.2F), New PointF(c.X + r, c.Y), New PointF(c.X, c.Y + r * 1.2F), New PointF(c.X - r, c.Y)}
                Case MarkerStyle.Triangle
                    pts = {New PointF(c.X, c.Y - r), New PointF(c.X + r, c.Y + r), New PointF(c.X - r, c.Y + r)}
                Case MarkerStyle.Cross
                    Dim w As Single = r / 3
                    pts = {New PointF(c.X - w, c.Y - r), New PointF(c.X + w, c.Y - r), New PointF(c.X + w, c.Y - w), New PointF(c.X + r, c.Y - w),
                           New PointF(c.X + r, c.Y + w), New PointF(c.X + w, c.Y + w), New PointF(c.X + w, c.Y + r), New PointF(c.X - w, c.Y + r),
                           New PointF(c.X - w, c.Y + w), New PointF(c.X - r, c.Y + w), New PointF(c.X - r, c.Y - w), New PointF(c.X - w, c.Y - w)}
                Case MarkerStyle.Star4, MarkerStyle.Star5, MarkerStyle.Star6, MarkerStyle.Star10
                    Dim arms As Integer = If(style = MarkerStyle.Star4, 4, If(style = MarkerStyle.Star5, 5, If(style = MarkerStyle.Star6, 6, 10)))
                    ReDim pts(arms * 2 - 1)
                    For i As Integer = 0 To arms * 2 - 1
                        Dim radius As Single = If(i Mod 2 = 0, r, r * If(arms = 4, 0.35F, 0.45F))
                        Dim angle As Double = -Math.PI / 2 + i * Math.PI / arms
                        pts(i) = New PointF(c.X + radius * CSng(Math.Cos(angle)), c.Y + radius * CSng(Math.Sin(angle)))
                    Next
                Case Else
                    Return
            End Select
            Using br As New SolidBrush(color), pen As New Pen(ControlPaint.Dark(color))
                g.FillPolygon(br, pts)
                g.DrawPolygon(pen, pts)
            End Using
        End Sub

#End Region

#Region " Legend "

        Private Function GetLegendItems() As List(Of LegendItem)
            Dim items As New List(Of LegendItem)
            For Each s As Series In Series
                If s.Enabled AndAlso s.ShowInLegend Then
                    items.Add(New LegendItem With {.Series = s, .Color = SeriesColor(s), .Text = If(s.LegendText <> "", s.LegendText, s.Name)})
                End If
            Next
            Return items
        End Function

        Private Const SymbolWidth As Single = 28
        Private Const LegendPad As Single = 4

        ''' <summary>The size of each item, and how many columns the legend has within maxWidth.</summary>
        Private Shared Function LegendGrid(ByVal g As Graphics, ByVal lg As Legend, ByVal items As List(Of LegendItem), ByVal container As RectangleF,
                                           ByRef itemSize As SizeF, ByRef columns As Integer) As SizeF
            Dim w As Single = 0
            For Each it As LegendItem In items
                w = Math.Max(w, g.MeasureString(it.Text, lg.Font).Width)
            Next
            itemSize = New SizeF(SymbolWidth + 4 + w + 8, lg.Font.GetHeight(g) + 4)
            Dim horizontalDock As Boolean = lg.Docking = LegendDocking.Top OrElse lg.Docking = LegendDocking.Bottom
            Dim fit As Integer = Math.Max(1, CInt(Math.Floor((container.Width - 2 * LegendPad) / itemSize.Width)))
            Select Case lg.LegendStyle
                Case LegendStyle.Row : columns = Math.Min(items.Count, fit)
                Case LegendStyle.Column : columns = 1
                Case Else : columns = If(horizontalDock, Math.Min(items.Count, fit), 1)
            End Select
            Dim rows As Integer = CInt(Math.Ceiling(items.Count / columns))
            If lg.LegendStyle = LegendStyle.Column OrElse (lg.LegendStyle = LegendStyle.Table AndAlso Not horizontalDock) Then
                ' A column wraps into more columns when it is taller than the room.
                Dim fitRows As Integer = Math.Max(1, CInt(Math.Floor((container.Height - 2 * LegendPad) / itemSize.Height)))
                If rows > fitRows Then
                    columns = CInt(Math.Ceiling(items.Count / fitRows))
                    rows = fitRows
                End If
            End If
            Return New SizeF(Math.Min(container.Width, columns * itemSize.Width + 2 * LegendPad), Math.Min(container.Height, rows * itemSize.Height + 2 * LegendPad))
        End Function

        Private Shared Function DockLegend(ByVal g As Graphics, ByVal lg As Legend, ByVal items As List(Of LegendItem), ByVal container As RectangleF) As RectangleF
            Dim itemSize As SizeF, columns As Integer
            Dim size As SizeF = LegendGrid(g, lg, items, container, itemSize, columns)
            Dim along As Single
            Select Case lg.Docking
                Case LegendDocking.Top, LegendDocking.Bottom
                    along = Align(lg.Alignment, container.Left, container.Width, size.Width)
                    Dim y As Single = If(lg.Docking = LegendDocking.Top, container.Top, container.Bottom - size.Height)
                    Return New RectangleF(along, y, size.Width, size.Height)
                Case Else
                    along = Align(lg.Alignment, container.Top, container.Height, size.Height)
                    Dim x As Single = If(lg.Docking = LegendDocking.Left, container.Left, container.Right - size.Width)
                    Return New RectangleF(x, along, size.Width, size.Height)
            End Select
        End Function

        Private Shared Function Align(ByVal alignment As StringAlignment, ByVal start As Single, ByVal room As Single, ByVal size As Single) As Single
            Select Case alignment
                Case StringAlignment.Near : Return start
                Case StringAlignment.Center : Return start + (room - size) / 2
                Case Else : Return start + room - size
            End Select
        End Function

        Private Sub DrawLegend(ByVal g As Graphics, ByVal lg As Legend, ByVal items As List(Of LegendItem), ByVal rect As RectangleF)
            If lg.ShadowOffset > 0 Then
                Using br As New SolidBrush(Color.FromArgb(64, Color.Black))
                    g.FillRectangle(br, rect.X + lg.ShadowOffset, rect.Y + lg.ShadowOffset, rect.Width, rect.Height)
                End Using
            End If
            FillBack(g, rect, lg.BackColor, lg.BackGradientEndColor, lg.BackGradientType)
            Using pen As Pen = MakePen(lg.BorderColor, lg.BorderWidth, lg.BorderStyle)
                If pen IsNot Nothing Then g.DrawRectangle(pen, rect.X, rect.Y, rect.Width, rect.Height)
            End Using
            Dim itemSize As SizeF, columns As Integer
            LegendGrid(g, lg, items, New RectangleF(0, 0, If(lg.Position.Auto, Math.Max(rect.Width, Width), rect.Width), If(lg.Position.Auto, Math.Max(rect.Height, Height), rect.Height)), itemSize, columns)
            If Not lg.EquallySpacedItems AndAlso columns = 1 Then itemSize.Width = rect.Width - 2 * LegendPad
            Dim oldClip As Region = g.Clip
            g.SetClip(rect)
            Using brush As New SolidBrush(Color.Black)
                For i As Integer = 0 To items.Count - 1
                    Dim it As LegendItem = items(i)
                    Dim col As Integer = i Mod columns
                    Dim row As Integer = i \ columns
                    Dim x As Single = rect.X + LegendPad + col * itemSize.Width
                    Dim y As Single = rect.Y + LegendPad + row * itemSize.Height
                    Dim cy As Single = y + itemSize.Height / 2
                    If it.Series.Type <> SeriesChartType.Point Then
                        Using pen As New Pen(it.Color, Math.Max(1, Math.Min(4, it.Series.BorderWidth)))
                            g.DrawLine(pen, x + 2, cy, x + SymbolWidth - 2, cy)
                        End Using
                    End If
                    Dim marker As MarkerStyle = it.Series.MarkerStyle
                    If marker = MarkerStyle.None AndAlso it.Series.Type = SeriesChartType.Point Then marker = MarkerStyle.Circle
                    If marker <> MarkerStyle.None Then DrawMarker(g, marker, New PointF(x + SymbolWidth / 2, cy), Math.Min(itemSize.Height - 2, Math.Max(5, it.Series.MarkerSize)), it.Color)
                    g.DrawString(it.Text, lg.Font, brush, x + SymbolWidth + 4, y + 2)
                Next
            End Using
            g.Clip = oldClip
        End Sub

#End Region

#Region " Painting helpers "

        ''' <summary>A pen for a line style, or Nothing when no line is to be drawn.</summary>
        Friend Shared Function MakePen(ByVal color As Color, ByVal width As Integer, ByVal style As ChartDashStyle) As Pen
            If style = ChartDashStyle.NotSet OrElse width <= 0 OrElse color.IsEmpty OrElse color.A = 0 Then Return Nothing
            Dim pen As New Pen(color, width)
            Select Case style
                Case ChartDashStyle.Dash : pen.DashStyle = DashStyle.Dash
                Case ChartDashStyle.DashDot : pen.DashStyle = DashStyle.DashDot
                Case ChartDashStyle.DashDotDot : pen.DashStyle = DashStyle.DashDotDot
                Case ChartDashStyle.Dot : pen.DashStyle = DashStyle.Dot
                Case Else : pen.DashStyle = DashStyle.Solid
            End Select
            Return pen
        End Function

        ''' <summary>Fills with c1, or with a gradient that starts with c1 at the side, corner or centre the type names.</summary>
        Friend Shared Sub FillBack(ByVal g As Graphics, ByVal rect As RectangleF, ByVal c1 As Color, ByVal c2 As Color, ByVal kind As GradientType)
            If rect.Width < 1 OrElse rect.Height < 1 Then Return
            If kind = GradientType.None OrElse c2.IsEmpty Then
                If c1.IsEmpty OrElse c1.A = 0 Then Return
                Using br As New SolidBrush(c1)
                    g.FillRectangle(br, rect)
                End Using
                Return
            End If
            Dim outer As RectangleF = rect
            outer.Inflate(1, 1)
            Dim brush As Brush
            Select Case kind
                Case GradientType.LeftRight
                    brush = New LinearGradientBrush(outer, c1, c2, LinearGradientMode.Horizontal)
                Case GradientType.TopBottom
                    brush = New LinearGradientBrush(outer, c1, c2, LinearGradientMode.Vertical)
                Case GradientType.DiagonalLeft
                    brush = New LinearGradientBrush(outer, c1, c2, LinearGradientMode.ForwardDiagonal)
                Case GradientType.DiagonalRight
                    brush = New LinearGradientBrush(outer, c1, c2, LinearGradientMode.BackwardDiagonal)
                Case GradientType.HorizontalCenter
                    Dim lb As New LinearGradientBrush(outer, c2, c1, LinearGradientMode.Vertical)
                    lb.SetBlendTriangularShape(0.5F)
                    brush = lb
                Case GradientType.VerticalCenter
                    Dim lb As New LinearGradientBrush(outer, c2, c1, LinearGradientMode.Horizontal)
                    lb.SetBlendTriangularShape(0.5F)
                    brush = lb
                Case Else
                    Using path As New GraphicsPath()
                        Dim big As RectangleF = rect
                        big.Inflate(rect.Width * 0.21F, rect.Height * 0.21F)
                        path.AddEllipse(big)
                        Using outerBrush As New SolidBrush(c2)
                            g.FillRectangle(outerBrush, rect)
                        End Using
                        Dim pb As New PathGradientBrush(path) With {.CenterColor = c1, .SurroundColors = {c2}}
                        brush = pb
                    End Using
            End Select
            Using brush
                g.FillRectangle(brush, rect)
            End Using
        End Sub

#End Region

#Region " Mouse: zoom, scroll bars, cursors and tooltips "

        Private Function AreaAt(ByVal p As Point) As AreaLayout
            For Each al As AreaLayout In _areaLayouts
                If al.Plot.Contains(p) Then Return al
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            HideToolTip()
            _selectArea = Nothing
            _dragAxis = Nothing
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim hit As HitTestResult = HitTest(e.X, e.Y)
            If hit.ChartElementType = ChartElementType.ScrollBarZoomReset Then
                Dim args As New ScrollBarEventArgs(hit.Axis, ScrollBarButtonType.ZoomReset)
                RaiseEvent AxisScrollBarClicked(Me, args)
                If Not args.Handled Then hit.Axis.View.ZoomReset()
                Return
            End If
            If hit.ChartElementType = ChartElementType.ScrollBarThumbTracker Then
                Dim args As New ScrollBarEventArgs(hit.Axis, ScrollBarButtonType.ThumbTracker)
                RaiseEvent AxisScrollBarClicked(Me, args)
                If args.Handled Then Return
                _dragAxis = hit.Axis
                For Each al As AreaLayout In _areaLayouts
                    If al.Area Is hit.ChartArea Then _dragLayout = al
                Next
                _dragStart = e.Location
                _dragViewMin = hit.Axis.Transform(hit.Axis.ScaleMinimum)
                _dragViewMax = hit.Axis.Transform(hit.Axis.ScaleMaximum)
                Return
            End If
            Dim area As AreaLayout = AreaAt(e.Location)
            If area IsNot Nothing AndAlso (area.Area.CursorX.UserSelection OrElse area.Area.CursorY.UserSelection OrElse
                                           area.Area.CursorX.UserEnabled OrElse area.Area.CursorY.UserEnabled) Then
                _selectArea = area
                _selectStart = e.Location
                _selectEnd = e.Location
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.Left AndAlso _dragAxis IsNot Nothing Then
                DragThumb(e.Location)
                Return
            End If
            If e.Button = MouseButtons.Left AndAlso _selectArea IsNot Nothing Then
                _selectEnd = e.Location
                Invalidate()
                Return
            End If
            If e.Button = MouseButtons.None AndAlso (_selectArea IsNot Nothing OrElse _dragAxis IsNot Nothing) Then
                _selectArea = Nothing
                _dragAxis = Nothing
                Invalidate()
            End If
            If Math.Abs(e.X - _hoverPoint.X) > 2 OrElse Math.Abs(e.Y - _hoverPoint.Y) > 2 Then
                HideToolTip()
                _hoverPoint = e.Location
                _hoverTimer.Stop()
                If e.Button = MouseButtons.None Then _hoverTimer.Start()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso _selectArea IsNot Nothing Then
                Dim al As AreaLayout = _selectArea
                _selectEnd = e.Location
                Dim r As RectangleF = SelectionRectangle()
                _selectArea = Nothing
                Dim area As ChartArea = al.Area
                Dim zoomed As Boolean = False
                If area.CursorX.UserSelection AndAlso area.AxisX.View.Zoomable AndAlso Math.Abs(_selectEnd.X - _selectStart.X) >= 5 Then
                    ZoomAxis(area.AxisX, area.CursorX, area.AxisX.PixelToValue(r.Left), area.AxisX.PixelToValue(r.Right))
                    zoomed = True
                End If
                If area.CursorY.UserSelection AndAlso area.AxisY.View.Zoomable AndAlso Math.Abs(_selectEnd.Y - _selectStart.Y) >= 5 Then
                    ZoomAxis(area.AxisY, area.CursorY, area.AxisY.PixelToValue(r.Bottom), area.AxisY.PixelToValue(r.Top))
                    zoomed = True
                End If
                If Not zoomed Then
                    If area.CursorX.UserEnabled Then area.CursorX.Position = RoundTo(area.AxisX.PixelToValue(e.X), area.CursorX.Interval, area.AxisX)
                    If area.CursorY.UserEnabled Then area.CursorY.Position = RoundTo(area.AxisY.PixelToValue(e.Y), area.CursorY.Interval, area.AxisY)
                End If
                Invalidate()
            End If
            _dragAxis = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        Private Function SelectionRectangle() As RectangleF
            Dim plot As RectangleF = _selectArea.Plot
            Dim x0 As Single = Math.Max(plot.Left, Math.Min(plot.Right, Math.Min(_selectStart.X, _selectEnd.X)))
            Dim x1 As Single = Math.Max(plot.Left, Math.Min(plot.Right, Math.Max(_selectStart.X, _selectEnd.X)))
            Dim y0 As Single = Math.Max(plot.Top, Math.Min(plot.Bottom, Math.Min(_selectStart.Y, _selectEnd.Y)))
            Dim y1 As Single = Math.Max(plot.Top, Math.Min(plot.Bottom, Math.Max(_selectStart.Y, _selectEnd.Y)))
            ' Without a selection in one direction the band spans the plot that way.
            If Not _selectArea.Area.CursorX.UserSelection Then x0 = plot.Left : x1 = plot.Right
            If Not _selectArea.Area.CursorY.UserSelection Then y0 = plot.Top : y1 = plot.Bottom
            Return RectangleF.FromLTRB(x0, y0, x1, y1)
        End Function

        Private Shared Function RoundTo(ByVal v As Double, ByVal interval As Double, ByVal axis As Axis) As Double
            If interval <= 0 OrElse axis.Logarithmic OrElse Double.IsNaN(v) Then Return v
            Return Math.Round(v / interval) * interval
        End Function

        Private Shared Sub ZoomAxis(ByVal axis As Axis, ByVal cursor As ChartCursor, ByVal v0 As Double, ByVal v1 As Double)
            Dim r0 As Double = RoundTo(v0, cursor.Interval, axis)
            Dim r1 As Double = RoundTo(v1, cursor.Interval, axis)
            If r1 > r0 Then axis.View.Zoom(r0, r1) Else axis.View.Zoom(v0, v1)
        End Sub

        ''' <summary>Moves the zoomed view with the dragged thumb, within the axis' whole range.</summary>
        Private Sub DragThumb(ByVal p As Point)
            Dim axis As Axis = _dragAxis
            Dim trackLength As Single = If(axis.Vertical, _dragLayout.YBar.Height, _dragLayout.XBar.Width) - axis.ScrollBar.Size
            If trackLength <= 0 Then Return
            Dim f0 As Double = axis.Transform(axis.FullMinimum)
            Dim f1 As Double = axis.Transform(axis.FullMaximum)
            Dim delta As Double = If(axis.Vertical, _dragStart.Y - p.Y, p.X - _dragStart.X) * (f1 - f0) / trackLength
            Dim width As Double = _dragViewMax - _dragViewMin
            Dim lo As Double = Math.Max(f0, Math.Min(f1 - width, _dragViewMin + delta))
            axis.View.Zoom(axis.Untransform(lo), axis.Untransform(lo + width))
        End Sub

        Private Sub _hoverTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _hoverTimer.Tick
            _hoverTimer.Stop()
            If Not Visible OrElse MouseButtons <> MouseButtons.None Then Return
            Dim p As Point = PointToClient(MousePosition)
            If Not ClientRectangle.Contains(p) Then Return
            Dim args As New ToolTipEventArgs(p.X, p.Y, "", HitTest(p.X, p.Y))
            RaiseEvent GetToolTipText(Me, args)
            If Not String.IsNullOrEmpty(args.Text) Then
                _toolTip.Show(args.Text, Me, p.X + 12, p.Y + 16, 30000)
                _toolTipShown = True
            End If
        End Sub

        Private Sub HideToolTip()
            If _toolTipShown Then
                _toolTip.Hide(Me)
                _toolTipShown = False
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _hoverTimer.Stop()
            HideToolTip()
            _hoverPoint = New Point(-1, -1)
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                _hoverTimer.Dispose()
                _toolTip.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
