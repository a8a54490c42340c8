' Stand-in for ComponentOne C1Ribbon (C1.Win.C1Ribbon): a small working replacement written for
' UKFields from its callers. The ribbon is handed on to a Windows Forms ToolStrip docked at the top
' (quick access toolbar buttons on the left, config toolbar buttons on the right), the status bar to
' a StatusStrip, and the ribbon form to a plain Form that passes shortcut keys to its ribbon buttons.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace C1.Win.C1Ribbon

    ''' <summary>A form that hosts a C1Ribbon; keys matching a ribbon button's ShortcutKeys press it.</summary>
    Public Class C1RibbonForm
        Inherits Form

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            For Each control As Control In Controls
                Dim ribbon As C1Ribbon = TryCast(control, C1Ribbon)
                If ribbon IsNot Nothing AndAlso ribbon.ProcessShortcut(keyData) Then Return True
            Next
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    ''' <summary>Base of the items the ribbon and status bar show; each owns its ToolStripItem.</summary>
    Public MustInherit Class RibbonItem
        Inherits Component

        Public Property Name() As String = ""

        Public Property Text() As String
            Get
                Return ToolStripItem.Text
            End Get
            Set(ByVal value As String)
                ToolStripItem.Text = value
            End Set
        End Property

        Public Property ToolTip() As String
            Get
                Return ToolStripItem.ToolTipText
            End Get
            Set(ByVal value As String)
                ToolStripItem.ToolTipText = value
            End Set
        End Property

        ''' <summary>The Windows Forms item that shows this ribbon item.</summary>
        Friend MustOverride ReadOnly Property ToolStripItem() As ToolStripItem
    End Class

    Public Class RibbonItemCollection
        Inherits Collection(Of RibbonItem)
    End Class

    ''' <summary>A clickable button showing its small image and text, with a tooltip.</summary>
    Public Class RibbonButton
        Inherits RibbonItem

        Private ReadOnly _button As New ToolStripButton

        Public Sub New()
            _button.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            AddHandler _button.Click, Sub(s As Object, e As EventArgs) PerformClick()
        End Sub

        Friend Overrides ReadOnly Property ToolStripItem() As ToolStripItem
            Get
                Return _button
            End Get
        End Property

        Public Property SmallImage() As Image
            Get
                Return _button.Image
            End Get
            Set(ByVal value As Image)
                _button.Image = value
            End Set
        End Property

        Public Property ShortcutKeys() As Keys = Keys.None

        Public Event Click As EventHandler

        ''' <summary>Raises Click, as pressing the button or its ShortcutKeys does.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A text label, used in the status bar panes.</summary>
    Public Class RibbonLabel
        Inherits RibbonItem

        Private ReadOnly _label As New ToolStripStatusLabel

        Friend Overrides ReadOnly Property ToolStripItem() As ToolStripItem
            Get
                Return _label
            End Get
        End Property
    End Class

    ''' <summary>The application menu button; it holds only its settings here.</summary>
    Public Class RibbonApplicationMenu
        Inherits Component

        Public Property Name() As String = ""
        Public Property DropDownWidth() As Integer
        Public Property LargeImage() As Image
    End Class

    ''' <summary>The small toolbar at the right of the ribbon (About, Help).</summary>
    Public Class RibbonConfigToolBar
        Inherits Component

        Private ReadOnly _items As New RibbonItemCollection

        Public Property Name() As String = ""

        Public ReadOnly Property Items() As RibbonItemCollection
            Get
                Return _items
            End Get
        End Property
    End Class

    ''' <summary>The quick access toolbar at the left of the ribbon.</summary>
    Public Class RibbonQat
        Inherits Component

        Private ReadOnly _itemLinks As New RibbonItemCollection

        Public Property Name() As String = ""

        Public ReadOnly Property ItemLinks() As RibbonItemCollection
            Get
                Return _itemLinks
            End Get
        End Property
    End Class

    ''' <summary>The ribbon: a ToolStrip docked at the top showing the QAT and config toolbar buttons.</summary>
    Public Class C1Ribbon
        Inherits ToolStrip
        Implements ISupportInitialize

        Private ReadOnly _qatItemsHolder As New RibbonItemCollection
        Private _initializing As Boolean

        Public Sub New()
            MyBase.New()
            Dock = DockStyle.Top
            GripStyle = ToolStripGripStyle.Hidden
        End Sub

        Public Property ApplicationMenuHolder() As RibbonApplicationMenu
        Public Property ConfigToolBarHolder() As RibbonConfigToolBar
        Public Property QatHolder() As RibbonQat

        Public ReadOnly Property QatItemsHolder() As RibbonItemCollection
            Get
                Return _qatItemsHolder
            End Get
        End Property

        ''' <summary>The items shown in the quick access toolbar: the QAT's links, else the holder's items.</summary>
        Private Function QatItems() As IList(Of RibbonItem)
            If QatHolder IsNot Nothing AndAlso QatHolder.ItemLinks.Count > 0 Then Return QatHolder.ItemLinks
            Return _qatItemsHolder
        End Function

        Private Function ConfigItems() As IList(Of RibbonItem)
            If ConfigToolBarHolder Is Nothing Then Return New List(Of RibbonItem)
            Return ConfigToolBarHolder.Items
        End Function

        ''' <summary>Rebuilds the strip from the quick access and config toolbars.</summary>
        Private Sub RefreshItems()
            SuspendLayout()
            Items.Clear()
            For Each item As RibbonItem In QatItems()
                item.ToolStripItem.Alignment = ToolStripItemAlignment.Left
                Items.Add(item.ToolStripItem)
            Next
            ' Right-aligned items are laid out from the right edge, so add them last first.
            Dim config As IList(Of RibbonItem) = ConfigItems()
            For i As Integer = config.Count - 1 To 0 Step -1
                config(i).ToolStripItem.Alignment = ToolStripItemAlignment.Right
                Items.Add(config(i).ToolStripItem)
            Next
            ResumeLayout()
        End Sub

        ''' <summary>Presses the first shown button whose ShortcutKeys equal keyData.</summary>
        Friend Function ProcessShortcut(ByVal keyData As Keys) As Boolean
            If keyData = Keys.None Then Return False
            Dim all As New List(Of RibbonItem)(QatItems())
            all.AddRange(ConfigItems())
            For Each item As RibbonItem In all
                Dim button As RibbonButton = TryCast(item, RibbonButton)
                If button IsNot Nothing AndAlso button.ShortcutKeys = keyData Then
                    button.PerformClick()
                    Return True
                End If
            Next
            Return False
        End Function

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Not _initializing AndAlso Items.Count = 0 Then RefreshItems()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            RefreshItems()
        End Sub
    End Class

    ''' <summary>The status bar: a StatusStrip showing its left pane items.</summary>
    Public Class C1StatusBar
        Inherits StatusStrip
        Implements ISupportInitialize

        Private ReadOnly _leftPaneItems As New RibbonItemCollection
        Private _initializing As Boolean

        Public ReadOnly Property LeftPaneItems() As RibbonItemCollection
            Get
                Return _leftPaneItems
            End Get
        End Property

        Public Property RightPaneWidth() As Integer

        Public Sub New()
            MyBase.New()
            ' Keep the bar visible while its labels are still empty.
            MinimumSize = New Size(0, 22)
        End Sub

        Private Sub RefreshItems()
            SuspendLayout()
            Items.Clear()
            For Each item As RibbonItem In _leftPaneItems
                Items.Add(item.ToolStripItem)
            Next
            ResumeLayout()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Not _initializing AndAlso Items.Count = 0 Then RefreshItems()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            RefreshItems()
        End Sub
    End Class

End Namespace
