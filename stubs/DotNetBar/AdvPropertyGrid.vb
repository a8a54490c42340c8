' Stand-in for DevComponents DotNetBar (DevComponents.DotNetBar): a small working replacement written
' for UKFields from its callers. AdvPropertyGrid hands on to a Windows Forms PropertyGrid filling it,
' which lists SelectedObject's properties under their Category with their DisplayName, offers a
' TypeConverter's standard values in a drop-down and writes edits back through the setters.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Class AdvPropertyGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _grid As New PropertyGrid
        Private _helpType As ePropertyGridHelpType = ePropertyGridHelpType.Panel

        Public Sub New()
            _grid.Dock = DockStyle.Fill
            _grid.PropertySort = System.Windows.Forms.PropertySort.Categorized
            Controls.Add(_grid)
        End Sub

        Public Property SelectedObject() As Object
            Get
                Return _grid.SelectedObject
            End Get
            Set(ByVal value As Object)
                _grid.SelectedObject = value
            End Set
        End Property

        Public Property GridLinesColor() As Color
            Get
                Return _grid.LineColor
            End Get
            Set(ByVal value As Color)
                _grid.LineColor = value
            End Set
        End Property

        Public Property HelpType() As ePropertyGridHelpType
            Get
                Return _helpType
            End Get
            Set(ByVal value As ePropertyGridHelpType)
                _helpType = value
                _grid.HelpVisible = (value = ePropertyGridHelpType.Panel)
            End Set
        End Property

        Public Property PropertySort() As ePropertySort
            Get
                Return If(_grid.PropertySort = System.Windows.Forms.PropertySort.Alphabetical, ePropertySort.Alphabetical, ePropertySort.Categorized)
            End Get
            Set(ByVal value As ePropertySort)
                _grid.PropertySort = If(value = ePropertySort.Alphabetical, System.Windows.Forms.PropertySort.Alphabetical, System.Windows.Forms.PropertySort.Categorized)
            End Set
        End Property

        Private _toolbarVisible As Boolean = True
        ''' <summary>The toolbar (sort buttons) above the grid.</summary>
        Public Property ToolbarVisible() As Boolean
            Get
                Return _toolbarVisible
            End Get
            Set(ByVal value As Boolean)
                _toolbarVisible = value
                _grid.ToolbarVisible = value
            End Set
        End Property

        ''' <summary>Mono's grid shows its toolbar again when it is first shown, so the choice is applied again.</summary>
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then _grid.ToolbarVisible = _toolbarVisible
        End Sub

        ''' <summary>A search box above the grid; the grid this hands on to has none, so none shows.</summary>
        Public Property SearchBoxVisible() As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
