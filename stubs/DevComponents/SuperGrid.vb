' Stand-in for the DevComponents control suite (SuperGrid: third-party, not served by any registry): a grid whose
' PrimaryGrid holds columns and rows of cells, shown through a WinForms DataGridView in virtual mode. Cells show
' their values (check-box columns show True/False as boxes, which a click ticks unless the column is read-only), the
' row, column and cell styles give background, text colour and alignment, and a click on a row makes it the
' ActiveRow and raises RowClick.
Imports System.Collections.ObjectModel
Imports System.Windows.Forms.VisualStyles
Imports DevComponents.DotNetBar.SuperGrid.Style

Namespace DevComponents.DotNetBar.SuperGrid
    ''' <summary>The grid control.</summary>
    Public Class SuperGridControl
        Inherits DataGridView

        Public Event RowClick As EventHandler(Of GridRowClickEventArgs)

        Public Sub New()
            PrimaryGrid = New GridPanel With {.Grid = Me}
            VirtualMode = True
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            MultiSelect = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            BackgroundColor = SystemColors.Window
        End Sub

        Public ReadOnly Property PrimaryGrid As GridPanel
        Public Property LicenseKey As String
        Public ReadOnly Property FilterExprColors As New FilterExprColors

        ''' <summary>Rebuilds the view's columns from PrimaryGrid.Columns.</summary>
        Friend Sub SyncColumns()
            Columns.Clear()
            For Each c In PrimaryGrid.Columns
                Dim dc As New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable}
                c.View = dc
                c.ApplyToView()
                Columns.Add(dc)
            Next
            SyncRows()
        End Sub

        Friend Sub SyncRows()
            If Columns.Count = 0 Then Return
            RowCount = PrimaryGrid.Rows.Count
            If PrimaryGrid.Rows.Count = 0 Then CurrentCell = Nothing
            Invalidate()
        End Sub

        Private Function CellAt(row As Integer, col As Integer) As GridCell
            If row < 0 OrElse row >= PrimaryGrid.Rows.Count Then Return Nothing
            Dim cells = PrimaryGrid.Rows(row).Cells
            Return If(col >= 0 AndAlso col < cells.Count, cells(col), Nothing)
        End Function

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            e.Value = CellAt(e.RowIndex, e.ColumnIndex)?.Value
            MyBase.OnCellValueNeeded(e)
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse e.RowIndex >= PrimaryGrid.Rows.Count Then Return
            Dim row = PrimaryGrid.Rows(e.RowIndex)
            Dim col = If(e.ColumnIndex < PrimaryGrid.Columns.Count, PrimaryGrid.Columns(e.ColumnIndex), Nothing)
            Dim cell = CellAt(e.RowIndex, e.ColumnIndex)
            For Each st In {col?.CellStyles.Default, row.CellStyles.Default, cell?.CellStyles.Default}
                If st Is Nothing Then Continue For
                ' Only the Default style of the column, the row and the cell is read, later ones
                ' overriding earlier, and only Color1 of a background is used; SuperGrid's
                ' Background can also blend Color1 into Color2 as a gradient, which this stub
                ' never paints.
                If st.Background IsNot Nothing AndAlso Not st.Background.Color1.IsEmpty Then e.CellStyle.BackColor = st.Background.Color1
                If Not st.TextColor.IsEmpty Then e.CellStyle.ForeColor = st.TextColor
                ' Only MiddleCenter and MiddleLeft reach the view, and any other Alignment leaves
                ' the cell's current alignment, whereas SuperGrid places content by any of its
                ' alignments.
                If st.Alignment = Alignment.MiddleCenter Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                If st.Alignment = Alignment.MiddleLeft Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Next
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.RowIndex < 0 OrElse Not IsCheckColumn(e.ColumnIndex) OrElse Not TypeOf e.Value Is Boolean Then Return
            e.PaintBackground(e.ClipBounds, (e.State And DataGridViewElementStates.Selected) <> 0)
            Dim sz = CheckBoxRenderer.GetGlyphSize(e.Graphics, CheckBoxState.UncheckedNormal)
            Dim pt As New Point(e.CellBounds.X + (e.CellBounds.Width - sz.Width) \ 2, e.CellBounds.Y + (e.CellBounds.Height - sz.Height) \ 2)
            CheckBoxRenderer.DrawCheckBox(e.Graphics, pt, If(CBool(e.Value), CheckBoxState.CheckedNormal, CheckBoxState.UncheckedNormal))
            e.Handled = True
        End Sub

        Private Function IsCheckColumn(col As Integer) As Boolean
            ' Any EditorType other than GridCheckBoxXEditControl is ignored and its cells show as
            ' plain text, unlike SuperGrid, which uses an instance of the named editor type for
            ' the column's cells.
            Return col >= 0 AndAlso col < PrimaryGrid.Columns.Count AndAlso PrimaryGrid.Columns(col).EditorType Is GetType(GridCheckBoxXEditControl)
        End Function

        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If e.RowIndex < 0 OrElse e.RowIndex >= PrimaryGrid.Rows.Count Then Return
            Dim cell = CellAt(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing AndAlso IsCheckColumn(e.ColumnIndex) AndAlso Not PrimaryGrid.Columns(e.ColumnIndex).ReadOnly AndAlso
               TypeOf cell.Value Is Boolean Then cell.Value = Not CBool(cell.Value)
            RaiseEvent RowClick(Me, New GridRowClickEventArgs(PrimaryGrid.Rows(e.RowIndex)))
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub
    End Class

    Public Class FilterExprColors
        Public Property SysFunction As Color
    End Class

    ''' <summary>The rows and columns of a grid.</summary>
    Public Class GridPanel
        Private _rowHeaderWidth As Integer = 40
        Private _showRowHeaders As Boolean = True
        Private _defaultRowHeight As Integer = 22

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            Rows = New GridRowCollection(Me)
            ColumnHeader = New GridColumnHeader(Me)
        End Sub

        Friend Property Grid As SuperGridControl

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property Rows As GridRowCollection
        Public ReadOnly Property ColumnHeader As GridColumnHeader
        ''' <summary>
        ''' SelectionGranularity, MouseEditMode and InitialSelection are only stored in this stub:
        ''' the view always selects whole rows and never edits a text cell in place, while in
        ''' SuperGrid these choose cell or row selection, how the mouse starts editing, and what is
        ''' selected first.
        ''' </summary>
        Public Property SelectionGranularity As SelectionGranularity
        Public Property MouseEditMode As MouseEditMode
        Public Property InitialSelection As RelativeSelection

        ''' <summary>The row the user is on (Nothing when none).</summary>
        Public ReadOnly Property ActiveRow As GridRow
            Get
                Dim cc = Grid?.CurrentCell
                If cc Is Nothing OrElse cc.RowIndex < 0 OrElse cc.RowIndex >= Rows.Count Then Return Nothing
                Return Rows(cc.RowIndex)
            End Get
        End Property

        Public Property RowHeaderWidth As Integer
            Get
                Return _rowHeaderWidth
            End Get
            Set(value As Integer)
                _rowHeaderWidth = value
                If Grid IsNot Nothing Then Grid.RowHeadersWidth = Math.Max(4, value)
            End Set
        End Property

        Public Property ShowRowHeaders As Boolean
            Get
                Return _showRowHeaders
            End Get
            Set(value As Boolean)
                _showRowHeaders = value
                If Grid IsNot Nothing Then Grid.RowHeadersVisible = value
            End Set
        End Property

        Public Property DefaultRowHeight As Integer
            Get
                Return _defaultRowHeight
            End Get
            Set(value As Integer)
                _defaultRowHeight = value
                If Grid IsNot Nothing Then Grid.RowTemplate.Height = value
            End Set
        End Property
    End Class

    Public Class GridColumnHeader
        Private ReadOnly _panel As GridPanel
        Private _rowHeight As Integer = 22

        Friend Sub New(panel As GridPanel)
            _panel = panel
        End Sub

        Public Property RowHeight As Integer
            Get
                Return _rowHeight
            End Get
            Set(value As Integer)
                _rowHeight = value
                If _panel.Grid IsNot Nothing Then
                    _panel.Grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                    _panel.Grid.ColumnHeadersHeight = Math.Max(4, value)
                End If
            End Set
        End Property
    End Class

    ''' <summary>A column; cells are found by its Name.</summary>
    Public Class GridColumn
        Private _name As String
        Private _headerText As String
        Private _width As Integer = 100
        Private _visible As Boolean = True

        Public Sub New(name As String)
            _name = name
        End Sub

        Friend Property View As DataGridViewColumn
        Public ReadOnly Property CellStyles As New CellVisualStyles
        ''' <summary>GridCheckBoxXEditControl makes a check-box column.</summary>
        Public Property EditorType As Type
        Public Property [ReadOnly] As Boolean

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
                ApplyToView()
            End Set
        End Property

        ''' <summary>The caption; the Name when not set.</summary>
        Public Property HeaderText As String
            Get
                Return If(_headerText, _name)
            End Get
            Set(value As String)
                _headerText = value
                ApplyToView()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                ApplyToView()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                ApplyToView()
            End Set
        End Property

        Friend Sub ApplyToView()
            If View Is Nothing Then Return
            View.Name = _name
            View.HeaderText = HeaderText
            View.Width = Math.Max(5, _width)
            View.Visible = _visible
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Private ReadOnly _panel As GridPanel

        Friend Sub New(panel As GridPanel)
            _panel = panel
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = name)
            End Get
        End Property

        Friend Function IndexOfName(name As String) As Integer
            For i = 0 To Count - 1
                If Me(i).Name = name Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            _panel.Grid?.SyncColumns()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _panel.Grid?.SyncColumns()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _panel.Grid?.SyncColumns()
        End Sub
    End Class

    ''' <summary>A row of cells (one per column, in column order).</summary>
    Public Class GridRow
        Public Sub New()
            Cells = New GridCellCollection(Me)
        End Sub

        Friend Property GridPanel As GridPanel
        Public ReadOnly Property Cells As GridCellCollection
        Public ReadOnly Property CellStyles As New CellVisualStyles
    End Class

    Public Class GridRowCollection
        Inherits Collection(Of GridRow)

        Private ReadOnly _panel As GridPanel

        Friend Sub New(panel As GridPanel)
            _panel = panel
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridRow)
            item.GridPanel = _panel
            MyBase.InsertItem(index, item)
            _panel.Grid?.SyncRows()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _panel.Grid?.SyncRows()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _panel.Grid?.SyncRows()
        End Sub
    End Class

    Public Class GridCellCollection
        Inherits Collection(Of GridCell)

        Private ReadOnly _row As GridRow

        Friend Sub New(row As GridRow)
            _row = row
        End Sub

        ''' <summary>The cell under the column of that name (Nothing when there is none).</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As GridCell
            Get
                Dim i = If(_row.GridPanel Is Nothing, -1, _row.GridPanel.Columns.IndexOfName(name))
                Return If(i >= 0 AndAlso i < Count, Me(i), Nothing)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As GridCell)
            item.Row = _row
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>A cell; setting Value repaints the grid.</summary>
    Public Class GridCell
        Private _value As Object

        Public Sub New(value As Object)
            _value = value
        End Sub

        Friend Property Row As GridRow
        Public ReadOnly Property CellStyles As New CellVisualStyles

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(v As Object)
                _value = v
                Row?.GridPanel?.Grid?.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>The check-box cell editor (named by GridColumn.EditorType).</summary>
    Public Class GridCheckBoxXEditControl
        Inherits Controls.CheckBoxX
    End Class

    Public Class GridRowClickEventArgs
        Inherits EventArgs

        Public Sub New(row As GridRow)
            GridRow = row
        End Sub

        Public ReadOnly Property GridRow As GridRow
    End Class
End Namespace

Namespace DevComponents.DotNetBar.SuperGrid.Style
    ''' <summary>A background colour.</summary>
    Public Class Background
        Public Sub New(color As Color)
            Color1 = color
        End Sub
        Public Property Color1 As Color
    End Class

    Public Class VisualStyle
        Public Property Background As Background
        Public Property TextColor As Color = Color.Empty
        Public Property Alignment As Alignment
    End Class

    Public Class CellVisualStyle
        Inherits VisualStyle
    End Class

    Public Class CellVisualStyles
        Public ReadOnly Property [Default] As New CellVisualStyle
    End Class
End Namespace
