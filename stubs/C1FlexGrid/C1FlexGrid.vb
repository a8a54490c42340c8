' Stand-in for ComponentOne C1FlexGrid (C1.Win.C1FlexGrid): a small working replacement written for
' UKFields from its callers. It is a read-only table whose row 0 is the header row: the header shows
' each column's Caption (captions may hold line breaks) and Item(0, col) returns that caption, while
' rows 1 and below hold the cells. Columns are numbered from 0 across the whole grid, the fixed
' columns named by ColumnInfo included; a fixed column is drawn in the header colours and stays in
' place when the grid scrolls sideways. The drawing, scrolling and selecting are handed on to a
' Windows Forms DataGridView inside the control.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

    ''' <summary>What Clear removes.</summary>
    Public Enum ClearFlags
        ''' <summary>Every cell value and caption, and the column alignments.</summary>
        All = 0
    End Enum

    ''' <summary>Text alignment of a column's fixed cells (the header row and fixed columns).</summary>
    Public Enum TextAlignEnum
        ''' <summary>Not set: text sits at the left, vertically centred.</summary>
        General = 0
        CenterCenter = 1
    End Enum

    ''' <summary>Whether columns may be dragged to new places; the grid allows none.</summary>
    Public Enum AllowDraggingEnum
        None = 0
    End Enum

    ''' <summary>Whether clicking a header sorts the rows; the grid sorts none.</summary>
    Public Enum AllowSortingEnum
        None = 0
    End Enum

    ''' <summary>Colour scheme of the grid.</summary>
    Public Enum VisualStyle
        Office2007Blue = 0
    End Enum

    ''' <summary>A grid control: row 0 holds the column captions, the rows below hold the cells.</summary>
    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _view As New DataGridView
        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private _fixedCols As Integer
        Private _defaultWidth As Integer = 85
        Private _headerHeight As Integer = 17
        Private _autoClipboard As Boolean
        Private _visualStyle As VisualStyle = VisualStyle.Office2007Blue

        Public Sub New()
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            With _view
                .Dock = DockStyle.Fill
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False
                .AllowUserToResizeRows = False
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .MultiSelect = True
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
                .RowTemplate.Height = RowHeightFor(17)
                .ColumnHeadersHeight = _headerHeight
            End With
            AddHandler _view.KeyDown, AddressOf View_KeyDown
            AddHandler _view.CellPainting, AddressOf View_CellPainting
            Controls.Add(_view)
            ApplyVisualStyle()
        End Sub

#Region "Designer properties"

        ''' <summary>False makes every cell read-only, which is what the grid's users set.</summary>
        Public Property AllowEditing() As Boolean
            Get
                Return Not _view.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                _view.ReadOnly = Not value
            End Set
        End Property

        Public Property AllowDragging() As AllowDraggingEnum
            Get
                Return AllowDraggingEnum.None
            End Get
            Set(ByVal value As AllowDraggingEnum)
                _view.AllowUserToOrderColumns = False
            End Set
        End Property

        Public Property AllowSorting() As AllowSortingEnum
            Get
                Return AllowSortingEnum.None
            End Get
            Set(ByVal value As AllowSortingEnum)
                For Each c As DataGridViewColumn In _view.Columns
                    c.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End Set
        End Property

        ''' <summary>True lets Ctrl+C (or Ctrl+Insert) copy the selected cells as tab-separated text.</summary>
        Public Property AutoClipboard() As Boolean
            Get
                Return _autoClipboard
            End Get
            Set(ByVal value As Boolean)
                _autoClipboard = value
            End Set
        End Property

        ''' <summary>
        ''' "count,fixed,a,b,c,width,Columns:": the number of columns, how many of the first ones are
        ''' fixed (drawn as row headers), and the default column width. The three middle numbers are
        ''' not used by this grid.
        ''' </summary>
        Public Property ColumnInfo() As String
            Get
                Return _cols.Count & "," & _fixedCols & ",0,0,0," & _defaultWidth & ",Columns:"
            End Get
            Set(ByVal value As String)
                Dim parts() As String = value.Split(","c)
                If parts.Length > 5 AndAlso parts(5).Trim <> "" Then _defaultWidth = CInt(parts(5))
                If parts.Length > 1 AndAlso parts(1).Trim <> "" Then _fixedCols = CInt(parts(1))
                If parts.Length > 0 AndAlso parts(0).Trim <> "" Then _cols.Count = CInt(parts(0))
                ApplyFixedColumns()
            End Set
        End Property

        Public Property VisualStyle() As VisualStyle
            Get
                Return _visualStyle
            End Get
            Set(ByVal value As VisualStyle)
                _visualStyle = value
                ApplyVisualStyle()
            End Set
        End Property

#End Region

#Region "Cells"

        Public ReadOnly Property Rows() As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols() As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        ''' <summary>
        ''' The value at (row, col). Row 0 is the header: it reads and writes the column's Caption,
        ''' which is Nothing until set. Other cells are Nothing until written.
        ''' </summary>
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                If row = 0 Then Return _cols(col).Caption
                Return _view.Rows(row - 1).Cells(col).Value
            End Get
            Set(ByVal value As Object)
                If row = 0 Then
                    If value Is Nothing Then _cols(col).Caption = Nothing Else _cols(col).Caption = value.ToString
                Else
                    _view.Rows(row - 1).Cells(col).Value = value
                End If
            End Set
        End Property

        ''' <summary>Empties every cell and caption and returns the header alignment to General;
        ''' the numbers of rows and columns stay.</summary>
        Public Sub Clear(ByVal flags As ClearFlags)
            For Each c As Column In _cols.List
                c.Caption = Nothing
                c.TextAlignFixed = TextAlignEnum.General
            Next
            For Each r As DataGridViewRow In _view.Rows
                For Each cell As DataGridViewCell In r.Cells
                    cell.Value = Nothing
                Next
            Next
        End Sub

        ''' <summary>Widens or narrows each column to its widest caption line or cell text, plus
        ''' extraSpace pixels.</summary>
        Public Sub AutoSizeCols(ByVal extraSpace As Integer)
            Dim headerFont As Font = _view.ColumnHeadersDefaultCellStyle.Font
            If headerFont Is Nothing Then headerFont = _view.Font
            Dim cellFont As Font = _view.DefaultCellStyle.Font
            If cellFont Is Nothing Then cellFont = _view.Font
            Dim widths As New Dictionary(Of String, Integer)
            For Each c As Column In _cols.List
                Dim widest As Integer = 0
                If c.Caption IsNot Nothing Then widest = TextRenderer.MeasureText(c.Caption, headerFont).Width
                For Each r As DataGridViewRow In _view.Rows
                    Dim value As Object = r.Cells(c.Index).Value
                    If value Is Nothing Then Continue For
                    Dim text As String = value.ToString
                    Dim w As Integer
                    If Not widths.TryGetValue(text, w) Then
                        w = TextRenderer.MeasureText(text, cellFont).Width
                        widths(text) = w
                    End If
                    If w > widest Then widest = w
                Next
                c.View.Width = Math.Max(widest + extraSpace, 2)
            Next
        End Sub

#End Region

#Region "Inner workings"

        Friend ReadOnly Property View() As DataGridView
            Get
                Return _view
            End Get
        End Property

        Friend ReadOnly Property DefaultWidth() As Integer
            Get
                Return _defaultWidth
            End Get
        End Property

        Friend Property HeaderHeight() As Integer
            Get
                Return _headerHeight
            End Get
            Set(ByVal value As Integer)
                _headerHeight = value
                _view.ColumnHeadersHeight = Math.Max(value, 4)
            End Set
        End Property

        ''' <summary>A cell row is drawn at least one text line plus its borders high, because
        ''' Mono's DataGridView leaves out text that does not fit whole (17 pixels is too little for
        ''' its 8.25 pt font).</summary>
        Friend Function RowHeightFor(ByVal size As Integer) As Integer
            Return Math.Max(size, _view.Font.Height + 5)
        End Function

        Friend Function IsFixed(ByVal col As Integer) As Boolean
            Return col < _fixedCols
        End Function

        ''' <summary>Fixed columns take the header colours and stay put when the grid scrolls.</summary>
        Friend Sub ApplyFixedColumns()
            For Each c As Column In _cols.List
                c.ApplyStyle()
            Next
            ' DataGridView freezes every column left of a frozen one, so only the last fixed column
            ' needs the flag; the others are cleared first.
            For Each c As DataGridViewColumn In _view.Columns
                c.Frozen = False
            Next
            If _fixedCols > 0 AndAlso _view.Columns.Count >= _fixedCols Then _view.Columns(_fixedCols - 1).Frozen = True
        End Sub

        Friend ReadOnly Property HeaderBackColor() As Color
            Get
                Return Color.FromArgb(221, 232, 246)
            End Get
        End Property

        Private Sub ApplyVisualStyle()
            ' Office 2007 blue: pale blue headers and fixed cells, blue-grey grid lines.
            With _view
                .BackgroundColor = Color.White
                .GridColor = Color.FromArgb(158, 182, 206)
                .ColumnHeadersDefaultCellStyle.BackColor = HeaderBackColor
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
                .DefaultCellStyle.SelectionBackColor = Color.FromArgb(255, 213, 141)
                .DefaultCellStyle.SelectionForeColor = Color.Black
            End With
            ApplyFixedColumns()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(ByVal e As EventArgs)
            ' The inner grid covers the whole control, so it must carry the right-click menu too.
            _view.ContextMenuStrip = Me.ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        ''' <summary>Draws the header row itself, so that each column's TextAlignFixed and the line
        ''' breaks in its caption are honoured (Mono's DataGridView keeps headers at the left).</summary>
        Private Sub View_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex <> -1 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _cols.Count Then Exit Sub
            e.PaintBackground(e.ClipBounds, False)
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix
            If _cols(e.ColumnIndex).TextAlignFixed = TextAlignEnum.CenterCenter Then
                flags = flags Or TextFormatFlags.HorizontalCenter
            Else
                flags = flags Or TextFormatFlags.Left
            End If
            Dim bounds As Rectangle = e.CellBounds
            bounds.Inflate(-2, -1)
            Dim font As Font = e.CellStyle.Font
            If font Is Nothing Then font = _view.Font
            TextRenderer.DrawText(e.Graphics, _cols(e.ColumnIndex).View.HeaderText, font, bounds, Color.Black, flags)
            e.Handled = True
        End Sub

        Private Sub View_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If Not _autoClipboard Then Exit Sub
            If e.Control AndAlso (e.KeyCode = Keys.C OrElse e.KeyCode = Keys.Insert) Then
                Dim text As String = SelectedText()
                If text <> "" Then Clipboard.SetDataObject(text, True)
                e.Handled = True
            End If
        End Sub

        ''' <summary>The block spanning the selected cells, visible columns only, as tab-separated
        ''' lines.</summary>
        Private Function SelectedText() As String
            If _view.SelectedCells.Count = 0 Then Return ""
            Dim top As Integer = Integer.MaxValue, bottom As Integer = -1
            Dim left As Integer = Integer.MaxValue, right As Integer = -1
            For Each cell As DataGridViewCell In _view.SelectedCells
                top = Math.Min(top, cell.RowIndex)
                bottom = Math.Max(bottom, cell.RowIndex)
                left = Math.Min(left, cell.ColumnIndex)
                right = Math.Max(right, cell.ColumnIndex)
            Next
            Dim sb As New System.Text.StringBuilder
            For r As Integer = top To bottom
                Dim first As Boolean = True
                For c As Integer = left To right
                    If Not _view.Columns(c).Visible Then Continue For
                    If Not first Then sb.Append(ControlChars.Tab)
                    first = False
                    Dim value As Object = _view.Rows(r).Cells(c).Value
                    If value IsNot Nothing Then sb.Append(value.ToString)
                Next
                sb.Append(ControlChars.CrLf)
            Next
            Return sb.ToString
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _view.SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _view.ResumeLayout()
        End Sub

#End Region

    End Class

    ''' <summary>The grid's rows; row 0 is the header row.</summary>
    Public Class RowCollection

        Private ReadOnly _grid As C1FlexGrid
        Private _defaultSize As Integer = 17

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        ''' <summary>All rows, the header row included; setting it adds empty rows or drops rows from
        ''' the bottom.</summary>
        Public Property Count() As Integer
            Get
                Return _grid.View.RowCount + 1
            End Get
            Set(ByVal value As Integer)
                Dim wanted As Integer = Math.Max(value - 1, 0)
                If wanted > 0 AndAlso _grid.View.ColumnCount = 0 Then Exit Property
                _grid.View.RowCount = wanted
            End Set
        End Property

        ''' <summary>Height of the cell rows, and of the header row until Rows(0).Height is set.</summary>
        Public Property DefaultSize() As Integer
            Get
                Return _defaultSize
            End Get
            Set(ByVal value As Integer)
                _defaultSize = value
                _grid.View.RowTemplate.Height = _grid.RowHeightFor(value)
                For Each r As DataGridViewRow In _grid.View.Rows
                    r.Height = _grid.RowHeightFor(value)
                Next
                _grid.HeaderHeight = value
            End Set
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                If index < 0 OrElse index >= Count Then Throw New ArgumentOutOfRangeException("index")
                Return New Row(_grid, index)
            End Get
        End Property

    End Class

    ''' <summary>One row of the grid.</summary>
    Public Class Row

        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _index As Integer

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal index As Integer)
            _grid = grid
            _index = index
        End Sub

        Public Property Height() As Integer
            Get
                If _index = 0 Then Return _grid.HeaderHeight
                Return _grid.View.Rows(_index - 1).Height
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = _grid.Rows.DefaultSize
                If _index = 0 Then
                    _grid.HeaderHeight = value
                Else
                    _grid.View.Rows(_index - 1).Height = _grid.RowHeightFor(value)
                End If
            End Set
        End Property

    End Class

    ''' <summary>The grid's columns, numbered from 0 with the fixed columns included.</summary>
    Public Class ColumnCollection

        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _list As New List(Of Column)

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        Friend ReadOnly Property List() As List(Of Column)
            Get
                Return _list
            End Get
        End Property

        ''' <summary>Setting it adds empty columns of the default width or drops columns from the
        ''' right.</summary>
        Public Property Count() As Integer
            Get
                Return _list.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = 0
                Do While _list.Count > value
                    _grid.View.Columns.RemoveAt(_list.Count - 1)
                    _list.RemoveAt(_list.Count - 1)
                Loop
                Do While _list.Count < value
                    Dim dgvCol As New DataGridViewTextBoxColumn
                    dgvCol.SortMode = DataGridViewColumnSortMode.NotSortable
                    dgvCol.Width = _grid.DefaultWidth
                    _grid.View.Columns.Add(dgvCol)
                    _list.Add(New Column(_grid, dgvCol, _list.Count))
                Loop
                _grid.ApplyFixedColumns()
            End Set
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return _list(index)
            End Get
        End Property

    End Class

    ''' <summary>One column of the grid: its caption (the row-0 cell), width, header alignment and
    ''' visibility.</summary>
    Public Class Column

        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _view As DataGridViewColumn
        Private ReadOnly _index As Integer
        Private _caption As String
        Private _align As TextAlignEnum = TextAlignEnum.General

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal view As DataGridViewColumn, ByVal index As Integer)
            _grid = grid
            _view = view
            _index = index
        End Sub

        Friend ReadOnly Property View() As DataGridViewColumn
            Get
                Return _view
            End Get
        End Property

        Friend ReadOnly Property Index() As Integer
            Get
                Return _index
            End Get
        End Property

        ''' <summary>The header text; vbCrLf starts a new line in the header.</summary>
        Public Property Caption() As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                If value Is Nothing Then _view.HeaderText = "" Else _view.HeaderText = value
            End Set
        End Property

        ''' <summary>Width in pixels; -1 (or any negative value) gives the grid's default width.</summary>
        Public Property Width() As Integer
            Get
                Return _view.Width
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = _grid.DefaultWidth
                _view.Width = Math.Max(value, 2)
            End Set
        End Property

        ''' <summary>Alignment of this column's fixed cells: its header, and its cells when the column
        ''' is fixed.</summary>
        Public Property TextAlignFixed() As TextAlignEnum
            Get
                Return _align
            End Get
            Set(ByVal value As TextAlignEnum)
                _align = value
                ApplyStyle()
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _view.Visible
            End Get
            Set(ByVal value As Boolean)
                _view.Visible = value
            End Set
        End Property

        Friend Sub ApplyStyle()
            Dim alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
            If _align = TextAlignEnum.CenterCenter Then alignment = DataGridViewContentAlignment.MiddleCenter
            _view.HeaderCell.Style.Alignment = alignment
            If _grid.IsFixed(_index) Then
                _view.DefaultCellStyle.BackColor = _grid.HeaderBackColor
                _view.DefaultCellStyle.Alignment = alignment
            Else
                _view.DefaultCellStyle.BackColor = Color.Empty
                _view.DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet
            End If
        End Sub

    End Class

End Namespace
