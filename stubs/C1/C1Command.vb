' Stand-in for ComponentOne C1Command (C1.Win.C1Command): a small working replacement written for
' UKFields from its callers. Commands, menus and context menus are handed on to Windows Forms'
' ContextMenuStrip and ToolStripMenuItem; a menu's items are rebuilt from its CommandLinks each time
' it opens, because the designer adds the links before it sets their Command and Text.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum VisualStyle
        Office2007Blue
    End Enum

    ''' <summary>Passed to a command's Click handlers.</summary>
    Public Class ClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A leaf command: one menu entry with text, icon and a check mark.</summary>
    Public Class C1Command
        Inherits Component

        Private _icon As Icon
        Private _image As Image

        Public Property Name() As String = ""
        Public Property Text() As String = ""
        Public Property Checked() As Boolean

        Public Property Icon() As Icon
            Get
                Return _icon
            End Get
            Set(ByVal value As Icon)
                _icon = value
                _image = Nothing
                If value IsNot Nothing Then
                    Try
                        _image = value.ToBitmap()
                    Catch ex As Exception
                        _image = Nothing
                    End Try
                End If
            End Set
        End Property

        Public Event Click(ByVal sender As Object, ByVal e As ClickEventArgs)

        ''' <summary>Raises Click, as choosing the command's menu entry does.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, New ClickEventArgs)
        End Sub

        ''' <summary>Builds a fresh menu item showing the command's current state.</summary>
        Friend Overridable Function CreateMenuItem() As ToolStripMenuItem
            Dim item As New ToolStripMenuItem(Text)
            item.Name = Name
            item.Image = _image
            item.Checked = Checked
            AddHandler item.Click, Sub(s As Object, e As EventArgs) PerformClick()
            Return item
        End Function
    End Class

    ''' <summary>Places a command in a menu; Delimiter puts a separator before it.</summary>
    Public Class C1CommandLink
        Inherits Component

        Public Property Command() As C1Command
        Public Property Delimiter() As Boolean
        Public Property SortOrder() As Integer
    End Class

    Public Class C1CommandLinks
        Inherits Collection(Of C1CommandLink)

        Public Sub AddRange(ByVal links() As C1CommandLink)
            For Each link As C1CommandLink In links
                Add(link)
            Next
        End Sub
    End Class

    ''' <summary>A command that opens a submenu made from its CommandLinks.</summary>
    Public Class C1CommandMenu
        Inherits C1Command

        Private ReadOnly _links As New C1CommandLinks

        Public ReadOnly Property CommandLinks() As C1CommandLinks
            Get
                Return _links
            End Get
        End Property

        Public Property HideNonRecentLinks() As Boolean = True
        Public Property ShowToolTips() As Boolean
        Public Property VisualStyleBase() As VisualStyle

        Friend Overrides Function CreateMenuItem() As ToolStripMenuItem
            Dim item As New ToolStripMenuItem(Text)
            item.Name = Name
            FillItems(item.DropDownItems)
            Return item
        End Function

        ''' <summary>Adds one item per linked command, in SortOrder, with separators for delimiters.</summary>
        Friend Sub FillItems(ByVal items As ToolStripItemCollection)
            Dim ordered As New List(Of C1CommandLink)(_links)
            ' List.Sort is not stable: keep the collection order for equal SortOrder values.
            Dim position As New Dictionary(Of C1CommandLink, Integer)
            For i As Integer = 0 To ordered.Count - 1
                position(ordered(i)) = i
            Next
            ordered.Sort(Function(a, b)
                             Dim c As Integer = a.SortOrder.CompareTo(b.SortOrder)
                             If c = 0 Then c = position(a).CompareTo(position(b))
                             Return c
                         End Function)
            For Each link As C1CommandLink In ordered
                If link.Command Is Nothing Then Continue For
                If link.Delimiter AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                items.Add(link.Command.CreateMenuItem())
            Next
        End Sub
    End Class

    ''' <summary>The caption band of a context menu, shown as a heading above its entries.</summary>
    Public Class C1SideCaption
        Public Property BarGradientBegin() As Color = Color.White
        Public Property Text() As String = ""
        Public Property TextAlignment() As StringAlignment = StringAlignment.Near
    End Class

    ''' <summary>A right-click menu; C1CommandHolder.SetC1ContextMenu attaches it to a control.</summary>
    Public Class C1ContextMenu
        Inherits C1CommandMenu

        Private ReadOnly _sideCaption As New C1SideCaption
        Private ReadOnly _strip As New ContextMenuStrip

        Public Sub New()
            AddHandler _strip.Opening, AddressOf Strip_Opening
        End Sub

        Public ReadOnly Property SideCaption() As C1SideCaption
            Get
                Return _sideCaption
            End Get
        End Property

        Public Property VisualStyle() As VisualStyle

        ''' <summary>The Windows Forms menu that shows this context menu.</summary>
        Friend ReadOnly Property ContextMenuStrip() As ContextMenuStrip
            Get
                Return _strip
            End Get
        End Property

        ''' <summary>Rebuilds the menu's items from the current links and commands.</summary>
        Friend Sub RefreshItems()
            _strip.SuspendLayout()
            _strip.Items.Clear()
            _strip.ShowItemToolTips = ShowToolTips
            If _sideCaption.Text <> "" Then
                Dim caption As New ToolStripLabel(_sideCaption.Text)
                caption.BackColor = _sideCaption.BarGradientBegin
                caption.Font = New Font(_strip.Font, FontStyle.Bold)
                Select Case _sideCaption.TextAlignment
                    Case StringAlignment.Center
                        caption.TextAlign = ContentAlignment.MiddleCenter
                    Case StringAlignment.Far
                        caption.TextAlign = ContentAlignment.MiddleRight
                    Case Else
                        caption.TextAlign = ContentAlignment.MiddleLeft
                End Select
                _strip.Items.Add(caption)
                _strip.Items.Add(New ToolStripSeparator)
            End If
            FillItems(_strip.Items)
            _strip.ResumeLayout()
        End Sub

        Private Sub Strip_Opening(ByVal sender As Object, ByVal e As CancelEventArgs)
            RefreshItems()
            e.Cancel = (_strip.Items.Count = 0)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _strip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class C1Commands
        Inherits Collection(Of C1Command)
    End Class

    ''' <summary>Owns a form's commands and attaches context menus to its controls.</summary>
    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _commands As New C1Commands

        Public ReadOnly Property Commands() As C1Commands
            Get
                Return _commands
            End Get
        End Property

        Public Property ImageList() As ImageList
        Public Property Owner() As Form

        ''' <summary>Makes menu the right-click menu of control (Nothing removes it).</summary>
        Public Sub SetC1ContextMenu(ByVal control As Control, ByVal menu As C1ContextMenu)
            If menu Is Nothing Then
                control.ContextMenuStrip = Nothing
            Else
                control.ContextMenuStrip = menu.ContextMenuStrip
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each command As C1Command In _commands
                Dim menu As C1ContextMenu = TryCast(command, C1ContextMenu)
                If menu IsNot Nothing Then menu.RefreshItems()
            Next
        End Sub
    End Class

End Namespace
