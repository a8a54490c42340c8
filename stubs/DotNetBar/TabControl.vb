' Stand-in for DevComponents DotNetBar (DevComponents.DotNetBar): a small working replacement written
' for UKFields from its callers. TabControl paints a strip of tabs along its top and shows, of the
' TabControlPanels in its Controls, only the one attached to the selected TabItem. Panels and tabs
' may be added and attached in any order; the selection is settled whenever either changes.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>One tab of a TabControl; AttachedControl is the panel shown while it is selected.</summary>
    Public Class TabItem
        Inherits Component

        Private _attached As Control
        Private _text As String = ""

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>The TabControl whose Tabs hold this item, or Nothing.</summary>
        Friend Property Owner() As TabControl

        Public Property Name() As String = ""

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public Property AttachedControl() As Control
            Get
                Return _attached
            End Get
            Set(ByVal value As Control)
                _attached = value
                If Owner IsNot Nothing Then Owner.UpdatePanels()
            End Set
        End Property
    End Class

    ''' <summary>The tabs of a TabControl, in strip order.</summary>
    Public Class TabsCollection
        Inherits OwnedItemsCollection(Of TabItem)

        Private ReadOnly _owner As TabControl

        Friend Sub New(ByVal owner As TabControl)
            _owner = owner
        End Sub

        Protected Overrides Sub SetOwner(ByVal item As TabItem, ByVal owned As Boolean)
            item.Owner = If(owned, _owner, Nothing)
        End Sub

        Protected Overrides Sub OnItemsChanged()
            _owner.OnTabsChanged()
        End Sub
    End Class

    ''' <summary>A page of a TabControl: a styled panel tied to its TabItem.</summary>
    Public Class TabControlPanel
        Inherits PanelEx

        Private _tabItem As TabItem

        ''' <summary>The tab that shows this panel; a tab with no AttachedControl takes this panel.</summary>
        Public Property TabItem() As TabItem
            Get
                Return _tabItem
            End Get
            Set(ByVal value As TabItem)
                _tabItem = value
                If value IsNot Nothing AndAlso value.AttachedControl Is Nothing Then value.AttachedControl = Me
                Dim owner As TabControl = TryCast(Parent, TabControl)
                If owner IsNot Nothing Then owner.UpdatePanels()
            End Set
        End Property

        ''' <summary>The panel's Text is a caption only; the tab shows the TabItem's Text.</summary>
        Protected Overrides ReadOnly Property PaintsText() As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A tab strip over its TabControlPanels. Clicking a tab selects it and shows its panel. With
    ''' CanReorderTabs a tab can be dragged along the strip; when the tabs do not fit, arrows at the
    ''' right end of the strip scroll them.
    ''' </summary>
    Public Class TabControl
        Inherits Control
        Implements ISupportInitialize

        Private Const StripHeight As Integer = 22
        Private Const ArrowWidth As Integer = 15

        Private _selected As TabItem
        Private _pendingIndex As Integer = -1
        Private _initialising As Boolean
        Private _hot As TabItem
        Private _dragging As TabItem
        Private _firstVisible As Integer

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Tabs = New TabsCollection(Me)
        End Sub

        ''' <summary>The area below the strip, which docked panels fill.</summary>
        Public Overrides ReadOnly Property DisplayRectangle() As Rectangle
            Get
                Dim client As Rectangle = ClientRectangle
                Return New Rectangle(0, StripHeight, client.Width, Math.Max(0, client.Height - StripHeight))
            End Get
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            PerformLayout()
        End Sub

        Public ReadOnly Property Tabs() As TabsCollection
        Public ReadOnly Property ColorScheme() As New ColorScheme
        Public Property CanReorderTabs() As Boolean
        ''' <summary>Follow the system theme; there is none to follow under Mono, so it changes nothing.</summary>
        Public Property ThemeAware() As Boolean
        Public Property Style() As eTabStripStyle = eTabStripStyle.Office2007Document
        Public Property TabLayoutType() As eTabLayoutType = eTabLayoutType.FixedWithNavigationBox

        Private _selectedTabFont As Font
        ''' <summary>Font of the selected tab's text; the control's Font when not set.</summary>
        Public Property SelectedTabFont() As Font
            Get
                Return If(_selectedTabFont, Font)
            End Get
            Set(ByVal value As Font)
                _selectedTabFont = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The selected tab: the one chosen last, else the first tab, else Nothing.</summary>
        Public Property SelectedTab() As TabItem
            Get
                If _selected IsNot Nothing AndAlso Tabs.Contains(_selected) Then Return _selected
                If Tabs.Count > 0 Then Return Tabs(0)
                Return Nothing
            End Get
            Set(ByVal value As TabItem)
                If value Is Nothing OrElse Not Tabs.Contains(value) Then Return
                _selected = value
                UpdatePanels()
            End Set
        End Property

        ''' <summary>
        ''' Index of the selected tab (-1 with no tabs). An index set before its tab exists, during
        ''' initialisation or while there are no tabs, is kept until the tab is added; one past the
        ''' last tab at any other time is ignored.
        ''' </summary>
        Public Property SelectedTabIndex() As Integer
            Get
                Return Tabs.IndexOf(SelectedTab)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < Tabs.Count Then
                    _pendingIndex = -1
                    SelectedTab = Tabs(value)
                ElseIf _initialising OrElse Tabs.Count = 0 Then
                    _pendingIndex = value
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initialising = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initialising = False
            _pendingIndex = -1
            UpdatePanels()
        End Sub

        Friend Sub OnTabsChanged()
            If _pendingIndex >= 0 AndAlso _pendingIndex < Tabs.Count Then
                _selected = Tabs(_pendingIndex)
                _pendingIndex = -1
            End If
            UpdatePanels()
        End Sub

        ''' <summary>The control a tab shows: its AttachedControl, else a panel here naming it as TabItem.</summary>
        Private Function PanelOf(ByVal tab As TabItem) As Control
            If tab Is Nothing Then Return Nothing
            If tab.AttachedControl IsNot Nothing Then Return tab.AttachedControl
            For Each c As Control In Controls
                Dim panel As TabControlPanel = TryCast(c, TabControlPanel)
                If panel IsNot Nothing AndAlso panel.TabItem Is tab Then Return panel
            Next
            Return Nothing
        End Function

        ''' <summary>Shows the selected tab's panel and hides every other tab panel.</summary>
        Friend Sub UpdatePanels()
            Dim shown As Control = PanelOf(SelectedTab)
            For Each c As Control In Controls
                Dim isPage As Boolean = TypeOf c Is TabControlPanel
                For Each tab As TabItem In Tabs
                    If PanelOf(tab) Is c Then isPage = True
                Next
                If isPage Then c.Visible = (c Is shown)
            Next
            If shown IsNot Nothing AndAlso shown.Parent Is Me Then shown.BringToFront()
            Invalidate()
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            UpdatePanels()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Invalidate()
        End Sub

        ' ---- strip layout ----

        Private Function TabWidth(ByVal tab As TabItem) As Integer
            Dim bold As Size = TextRenderer.MeasureText(tab.Text, SelectedTabFont)
            Dim plain As Size = TextRenderer.MeasureText(tab.Text, Font)
            Return Math.Max(bold.Width, plain.Width) + 16
        End Function

        Private ReadOnly Property Overflows() As Boolean
            Get
                Dim total As Integer = 2
                For Each tab As TabItem In Tabs
                    total += TabWidth(tab)
                Next
                Return total > Width
            End Get
        End Property

        ''' <summary>Bounds of each visible tab, in strip order; tabs scrolled off are left out.</summary>
        Private Function TabBounds() As List(Of KeyValuePair(Of TabItem, Rectangle))
            Dim result As New List(Of KeyValuePair(Of TabItem, Rectangle))
            Dim limit As Integer = If(Overflows, Width - 2 * ArrowWidth, Width)
            If Not Overflows Then _firstVisible = 0
            _firstVisible = Math.Max(0, Math.Min(_firstVisible, Tabs.Count - 1))
            Dim x As Integer = 2
            For i As Integer = _firstVisible To Tabs.Count - 1
                Dim w As Integer = TabWidth(Tabs(i))
                If x + w > limit AndAlso result.Count > 0 Then Exit For
                result.Add(New KeyValuePair(Of TabItem, Rectangle)(Tabs(i), New Rectangle(x, 2, w, StripHeight - 2)))
                x += w
            Next
            Return result
        End Function

        Private Function TabAt(ByVal p As Point) As TabItem
            For Each pair As KeyValuePair(Of TabItem, Rectangle) In TabBounds()
                If pair.Value.Contains(p) Then Return pair.Key
            Next
            Return Nothing
        End Function

        Private Function BorderColour() As Color
            Dim panel As TabControlPanel = TryCast(PanelOf(SelectedTab), TabControlPanel)
            Dim c As Color = Color.Empty
            If panel IsNot Nothing Then c = panel.Style.BorderColor.Resolve()
            Return If(c.IsEmpty, SystemColors.ControlDark, c)
        End Function

        ' ---- painting ----

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim strip As New Rectangle(0, 0, Width, StripHeight)
            If Not ColorScheme.TabBackground.IsEmpty AndAlso ColorScheme.TabBackground.A > 0 Then
                Using brush As New SolidBrush(ColorScheme.TabBackground)
                    g.FillRectangle(brush, strip)
                End Using
            End If
            Dim selected As TabItem = SelectedTab
            Dim selectedBounds As Rectangle = Rectangle.Empty
            Using pen As New Pen(BorderColour())
                For Each pair As KeyValuePair(Of TabItem, Rectangle) In TabBounds()
                    Dim tab As TabItem = pair.Key
                    Dim r As Rectangle = pair.Value
                    Dim blend As BackgroundColorBlendCollection = ColorScheme.TabItemBackgroundColorBlend
                    Dim fallback As Color = SystemColors.Control
                    If tab Is selected Then
                        r = New Rectangle(r.X, 0, r.Width, StripHeight)
                        selectedBounds = r
                        blend = ColorScheme.TabItemSelectedBackgroundColorBlend
                        fallback = SystemColors.Window
                    ElseIf tab Is _hot Then
                        blend = ColorScheme.TabItemHotBackgroundColorBlend
                        fallback = SystemColors.ControlLight
                    End If
                    If Not blend.Paint(g, r) Then
                        Using brush As New SolidBrush(fallback)
                            g.FillRectangle(brush, r)
                        End Using
                    End If
                    g.DrawLine(pen, r.Left, r.Bottom, r.Left, r.Top)
                    g.DrawLine(pen, r.Left, r.Top, r.Right - 1, r.Top)
                    g.DrawLine(pen, r.Right - 1, r.Top, r.Right - 1, r.Bottom)
                    Dim font As Font = If(tab Is selected, SelectedTabFont, Me.Font)
                    TextRenderer.DrawText(g, tab.Text, font, r, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
                Next
                ' The line under the strip, open beneath the selected tab so that it joins its panel.
                Dim y As Integer = StripHeight - 1
                If selectedBounds.IsEmpty Then
                    g.DrawLine(pen, 0, y, Width, y)
                Else
                    g.DrawLine(pen, 0, y, selectedBounds.Left, y)
                    g.DrawLine(pen, selectedBounds.Right - 1, y, Width, y)
                End If
                If Overflows Then
                    For i As Integer = 0 To 1
                        Dim box As New Rectangle(Width - (2 - i) * ArrowWidth, 3, ArrowWidth - 1, StripHeight - 7)
                        ControlPaint.DrawScrollButton(g, box, If(i = 0, ScrollButton.Left, ScrollButton.Right), ButtonState.Flat)
                    Next
                End If
            End Using
            MyBase.OnPaint(e)
        End Sub

        ' ---- mouse ----

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left OrElse e.Y >= StripHeight Then Return
            If Overflows AndAlso e.X >= Width - 2 * ArrowWidth Then
                _firstVisible += If(e.X < Width - ArrowWidth, -1, 1)
                Invalidate()
                Return
            End If
            Dim tab As TabItem = TabAt(e.Location)
            If tab Is Nothing Then Return
            SelectedTab = tab
            If CanReorderTabs Then _dragging = tab
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim tab As TabItem = If(e.Y < StripHeight, TabAt(e.Location), Nothing)
            If _dragging IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso tab IsNot Nothing AndAlso tab IsNot _dragging Then
                Dim target As Integer = Tabs.IndexOf(tab)
                Tabs.Remove(_dragging)
                Tabs.Insert(target, _dragging)
            End If
            If tab IsNot _hot Then
                _hot = tab
                Invalidate(New Rectangle(0, 0, Width, StripHeight))
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragging = Nothing
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            _hot = Nothing
            Invalidate(New Rectangle(0, 0, Width, StripHeight))
        End Sub
    End Class

End Namespace
