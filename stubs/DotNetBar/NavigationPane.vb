' Stand-in for DevComponents DotNetBar (DevComponents.DotNetBar): a small working replacement written
' for UKFields from its callers. NavigationPane stacks a title panel, the NavigationPanePanels and a
' column of buttons, one per ButtonItem; checking a button (by clicking it or by setting Checked)
' shows the panel whose ParentItem it is and puts its text in the title. The other items
' (ComboBoxItem, ColorPickerDropDown) only hold what the designer sets on them.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>Base of the bar items.</summary>
    Public Class BaseItem
        Inherits Component

        Private _text As String = ""

        Public Property Name() As String = ""
        Public Property Tooltip() As String = ""
        ''' <summary>True when a separator goes before this item.</summary>
        Public Property BeginGroup() As Boolean

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                OnChanged()
            End Set
        End Property

        ''' <summary>The container showing this item, told when the item changes; Nothing if none.</summary>
        Friend Property Owner() As NavigationPane

        Friend Sub OnChanged()
            If Owner IsNot Nothing Then Owner.UpdateItems()
        End Sub
    End Class

    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Public Sub AddRange(ByVal items As BaseItem())
            For Each item As BaseItem In items
                Add(item)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A button. Checking one of a set of buttons that share an OptionGroup in the same container
    ''' unchecks the others.
    ''' </summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private _checked As Boolean

        Public ReadOnly Property SubItems() As New SubItemsCollection
        ''' <summary>Only holds the value the designer sets.</summary>
        Public Property AutoExpandOnClick() As Boolean
        ''' <summary>Index in the container's Images; -1 for none.</summary>
        Public Property ImageIndex() As Integer = -1
        ''' <summary>Size the image is drawn at; Empty for its own size.</summary>
        Public Property ImageFixedSize() As Size = Size.Empty
        Public Property OptionGroup() As String = ""

        Public Property Checked() As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value
                If value AndAlso Owner IsNot Nothing Then Owner.UncheckGroup(Me)
                OnChanged()
            End Set
        End Property
    End Class

    ''' <summary>A captioned combo box item; not shown by any container in this program.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem

        Public Property Caption() As String = ""
        Public Property ComboWidth() As Integer
        Public Property DropDownHeight() As Integer
        Public Property ItemHeight() As Integer
    End Class

    ''' <summary>A colour picker item; not shown by any container in this program.</summary>
    Public Class ColorPickerDropDown
        Inherits ButtonItem
    End Class

    ''' <summary>A page of a NavigationPane, shown while its ParentItem button is checked.</summary>
    Public Class NavigationPanePanel
        Inherits PanelEx

        Private _parentItem As ButtonItem

        Public Property ParentItem() As ButtonItem
            Get
                Return _parentItem
            End Get
            Set(ByVal value As ButtonItem)
                _parentItem = value
                Dim pane As NavigationPane = TryCast(Parent, NavigationPane)
                If pane IsNot Nothing Then pane.UpdateItems()
            End Set
        End Property
    End Class

    Public Class NavigationItemsCollection
        Inherits OwnedItemsCollection(Of BaseItem)

        Private ReadOnly _owner As NavigationPane

        Friend Sub New(ByVal owner As NavigationPane)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal items As BaseItem())
            For Each item As BaseItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub SetOwner(ByVal item As BaseItem, ByVal owned As Boolean)
            item.Owner = If(owned, _owner, Nothing)
        End Sub

        Protected Overrides Sub OnItemsChanged()
            _owner.UpdateItems()
        End Sub
    End Class

    ''' <summary>
    ''' A side pane: TitlePanel at the top, the checked item's NavigationPanePanel below it and a
    ''' button per ButtonItem at the bottom. With CanCollapse, the mark at the right of the title
    ''' folds the pane to a narrow strip and back.
    ''' </summary>
    Public Class NavigationPane
        Inherits Control

        Private Const CollapsedWidth As Integer = 28
        Private Const MarkWidth As Integer = 20

        Private ReadOnly _buttons As New Panel
        Private _collapsed As Boolean
        Private _expandedWidth As Integer
        Private _updating As Boolean

        Public Sub New()
            Items = New NavigationItemsCollection(Me)
            _buttons.Dock = DockStyle.Bottom
            _buttons.Height = 0
            TitlePanel.Dock = DockStyle.Top
            TitlePanel.Height = 24
            Controls.Add(_buttons)
            Controls.Add(TitlePanel)
            AddHandler TitlePanel.Paint, AddressOf PaintCollapseMark
            AddHandler TitlePanel.MouseClick, AddressOf TitleClicked
        End Sub

        Public ReadOnly Property TitlePanel() As New PanelEx
        Public ReadOnly Property Items() As NavigationItemsCollection
        Public Property CanCollapse() As Boolean
        Public Property Style() As eDotNetBarStyle = eDotNetBarStyle.Office2007

        Private _images As ImageList
        Public Property Images() As ImageList
            Get
                Return _images
            End Get
            Set(ByVal value As ImageList)
                _images = value
                UpdateItems()
            End Set
        End Property

        Private _itemPaddingTop As Integer
        Public Property ItemPaddingTop() As Integer
            Get
                Return _itemPaddingTop
            End Get
            Set(ByVal value As Integer)
                _itemPaddingTop = value
                UpdateItems()
            End Set
        End Property

        Private _itemPaddingBottom As Integer
        Public Property ItemPaddingBottom() As Integer
            Get
                Return _itemPaddingBottom
            End Get
            Set(ByVal value As Integer)
                _itemPaddingBottom = value
                UpdateItems()
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            PerformLayout()
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' Docking runs from the last control to the first, so pages go to the front to be
            ' docked after the title and the buttons and fill what those leave.
            If TypeOf e.Control Is NavigationPanePanel Then
                e.Control.BringToFront()
                UpdateItems()
            End If
        End Sub

        ''' <summary>Unchecks the other buttons of item's OptionGroup.</summary>
        Friend Sub UncheckGroup(ByVal item As ButtonItem)
            If String.IsNullOrEmpty(item.OptionGroup) Then Return
            For Each other As BaseItem In Items
                Dim button As ButtonItem = TryCast(other, ButtonItem)
                If button IsNot Nothing AndAlso button IsNot item AndAlso button.OptionGroup = item.OptionGroup AndAlso button.Checked Then
                    button.Checked = False
                End If
            Next
        End Sub

        ''' <summary>The checked button item, else the first button item, else Nothing.</summary>
        Private Function CheckedItem() As ButtonItem
            Dim first As ButtonItem = Nothing
            For Each item As BaseItem In Items
                Dim button As ButtonItem = TryCast(item, ButtonItem)
                If button Is Nothing Then Continue For
                If button.Checked Then Return button
                If first Is Nothing Then first = button
            Next
            Return first
        End Function

        ''' <summary>Rebuilds the buttons, shows the checked item's page and titles it.</summary>
        Friend Sub UpdateItems()
            If _updating Then Return
            _updating = True
            Try
                Dim chosen As ButtonItem = CheckedItem()
                For Each c As Control In Controls
                    Dim page As NavigationPanePanel = TryCast(c, NavigationPanePanel)
                    If page IsNot Nothing Then page.Visible = Not _collapsed AndAlso chosen IsNot Nothing AndAlso page.ParentItem Is chosen
                Next
                If chosen IsNot Nothing Then TitlePanel.Text = If(_collapsed, "", chosen.Text)
                RebuildButtons(chosen)
            Finally
                _updating = False
            End Try
        End Sub

        Private Sub RebuildButtons(ByVal chosen As ButtonItem)
            For Each old As Control In _buttons.Controls.Cast(Of Control)().ToList()
                old.Dispose()
            Next
            Dim height As Integer = 0
            ' Added in reverse so that, each docked to the top, they read in item order.
            For i As Integer = Items.Count - 1 To 0 Step -1
                Dim item As ButtonItem = TryCast(Items(i), ButtonItem)
                If item Is Nothing Then Continue For
                Dim button As New Button
                button.FlatStyle = FlatStyle.Flat
                button.FlatAppearance.BorderColor = StyleManager.SchemeColor(eColorSchemePart.PanelBorder)
                button.BackColor = StyleManager.SchemeColor(If(item Is chosen, eColorSchemePart.PanelBackground, eColorSchemePart.BarBackground))
                button.Font = New Font(Font, If(item Is chosen, FontStyle.Bold, FontStyle.Regular))
                button.Text = If(_collapsed, "", item.Text)
                button.TextAlign = ContentAlignment.MiddleLeft
                button.ImageAlign = ContentAlignment.MiddleLeft
                button.TextImageRelation = TextImageRelation.ImageBeforeText
                button.Padding = New Padding(4, ItemPaddingTop, 0, ItemPaddingBottom)
                If Images IsNot Nothing AndAlso item.ImageIndex >= 0 AndAlso item.ImageIndex < Images.Images.Count Then
                    Dim image As Image = Images.Images(item.ImageIndex)
                    If Not item.ImageFixedSize.IsEmpty Then image = New Bitmap(image, item.ImageFixedSize)
                    button.Image = image
                End If
                button.Height = Math.Max(Font.Height, If(item.ImageFixedSize.IsEmpty, 16, item.ImageFixedSize.Height)) + 12 + ItemPaddingTop + ItemPaddingBottom
                button.Dock = DockStyle.Top
                button.Tag = item
                AddHandler button.Click, AddressOf ButtonClicked
                _buttons.Controls.Add(button)
                height += button.Height
            Next
            _buttons.Height = height
        End Sub

        Private Sub ButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As ButtonItem = CType(CType(sender, Control).Tag, ButtonItem)
            ' Rebuilding disposes the clicked button, so it is left until the click has finished.
            BeginInvoke(New MethodInvoker(Sub() item.Checked = True))
        End Sub

        Private Sub PaintCollapseMark(ByVal sender As Object, ByVal e As PaintEventArgs)
            If Not CanCollapse Then Return
            Dim box As New Rectangle(TitlePanel.Width - MarkWidth, 0, MarkWidth, TitlePanel.Height)
            TextRenderer.DrawText(e.Graphics, If(_collapsed, "»", "«"), TitlePanel.Font, box, TitlePanel.Style.ForeColor.Resolve(), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        End Sub

        Private Sub TitleClicked(ByVal sender As Object, ByVal e As MouseEventArgs)
            If Not CanCollapse OrElse e.X < TitlePanel.Width - MarkWidth Then Return
            _collapsed = Not _collapsed
            If _collapsed Then
                _expandedWidth = Width
                Width = CollapsedWidth
            Else
                Width = _expandedWidth
            End If
            UpdateItems()
            TitlePanel.Invalidate()
        End Sub
    End Class

End Namespace
