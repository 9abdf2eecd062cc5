' Stand-in for the FarPoint Spread for Windows Forms sheet model (FarPoint.Win.Spread.SheetView, Cell, Column, Row),
' a third-party grid library that no package registry serves. The sheet holds its cells, rows and columns;
' an FpSpread shows the active sheet (see FpSpread.vb).
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    Public Enum NonEmptyItemFlag
        Data = 1
        Style = 2
        Tag = 4
    End Enum

    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum

    ''' <summary>The look and behaviour one cell, row or column may set; unset values fall through cell, row, column, sheet.</summary>
    Public Class StyleItem
        Friend Sheet As SheetView
        Private _back As Color = Color.Empty, _fore As Color = Color.Empty, _font As Font, _type As ICellType
        Private _h As CellHorizontalAlignment, _v As CellVerticalAlignment
        Friend _locked As Boolean?
        Public Property Tag As Object
        Public Property Note As String
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Changed()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Changed()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : Changed()
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return _type
            End Get
            Set(value As ICellType)
                _type = value : Changed()
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _h
            End Get
            Set(value As CellHorizontalAlignment)
                _h = value : Changed()
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return _v
            End Get
            Set(value As CellVerticalAlignment)
                _v = value : Changed()
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return _locked.GetValueOrDefault
            End Get
            Set(value As Boolean)
                _locked = value : Changed()
            End Set
        End Property
        Protected Sub Changed()
            If Sheet IsNot Nothing Then Sheet.Changed()
        End Sub
    End Class

    Public Class Row
        Inherits StyleItem
        Friend List As List(Of Row)
        Friend _height As Single = -1
        Private _visible As Boolean = True
        Friend Sub New(sheet As SheetView, list As List(Of Row))
            Me.Sheet = sheet : Me.List = list
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return If(List Is Nothing, -1, List.IndexOf(Me))
            End Get
        End Property
        Public Property Height As Single
            Get
                If _height >= 0 OrElse Sheet Is Nothing OrElse List Is Nothing Then Return If(_height >= 0, _height, 20)
                Return If(List Is Sheet.RowList, Sheet.Rows.Default.Height, 20)
            End Get
            Set(value As Single)
                _height = value : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        Public Property Label As String
            Get
                Return Sheet.LabelOf(Me, Nothing)
            End Get
            Set(value As String)
                Sheet.SetLabel(Me, Nothing, value)
            End Set
        End Property
    End Class

    Public Class Column
        Inherits StyleItem
        Friend List As List(Of Column)
        Friend _width As Single = -1
        Private _visible As Boolean = True
        Friend Sub New(sheet As SheetView, list As List(Of Column))
            Me.Sheet = sheet : Me.List = list
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return If(List Is Nothing, -1, List.IndexOf(Me))
            End Get
        End Property
        Public Property Width As Single
            Get
                If _width >= 0 OrElse Sheet Is Nothing OrElse List Is Nothing Then Return If(_width >= 0, _width, 60)
                Return If(List Is Sheet.ColumnList, Sheet.Columns.Default.Width, 40)
            End Get
            Set(value As Single)
                _width = value : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        Public Property Resizable As Boolean = True
        Public Property DataField As String
        Public Property Label As String
            Get
                Return Sheet.LabelOf(Nothing, Me)
            End Get
            Set(value As String)
                Sheet.SetLabel(Nothing, Me, value)
            End Set
        End Property
    End Class

    ''' <summary>What one cell holds.</summary>
    Friend Class CellData
        Inherits StyleItem
        Public Value As Object
        Public ColumnSpan As Integer = 1, RowSpan As Integer = 1
        Public Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub
    End Class

    ''' <summary>A cell or a block of cells of a sheet (or of one of its headers); setting a property sets every cell of the block.</summary>
    Public Class Cell
        Private ReadOnly sv As SheetView, rows As List(Of Row), cols As List(Of Column)
        Private ReadOnly r1, c1, r2, c2 As Integer
        Friend Sub New(sheet As SheetView, rows As List(Of Row), cols As List(Of Column), r As Integer, c As Integer, rr As Integer, cc As Integer)
            sv = sheet : Me.rows = rows : Me.cols = cols
            r1 = Math.Min(r, rr) : c1 = Math.Min(c, cc) : r2 = Math.Max(r, rr) : c2 = Math.Max(c, cc)
            If r1 < 0 OrElse c1 < 0 OrElse c2 >= cols.Count Then Throw New ArgumentOutOfRangeException("row/column", $"{r},{c}")
        End Sub
        Private Function Data(Optional create As Boolean = False) As CellData
            If r1 >= rows.Count Then
                If Not create Then Return Nothing
                sv.GrowRows(rows, r2 + 1)
            End If
            Return sv.DataAt(rows(r1), cols(c1), create)
        End Function
        ''' <summary>The row of the cell for reading (a blank one past the last row).</summary>
        Private Function RowAt() As Row
            Return If(r1 < rows.Count, rows(r1), New Row(sv, Nothing))
        End Function
        Private Sub SetAll(action As Action(Of CellData))
            If r2 >= rows.Count Then sv.GrowRows(rows, r2 + 1)
            For r = r1 To r2
                For c = c1 To c2
                    action(sv.DataAt(rows(r), cols(c), True))
                Next
            Next
            sv.Changed()
        End Sub
        Public ReadOnly Property Row As Row
            Get
                If r1 >= rows.Count Then sv.GrowRows(rows, r1 + 1)
                Return rows(r1)
            End Get
        End Property
        Public ReadOnly Property Column As Column
            Get
                Return cols(c1)
            End Get
        End Property
        Public Property Value As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Value)
            End Get
            Set(value As Object)
                SetAll(Sub(d) d.Value = value)
            End Set
        End Property
        Public Property Text As String
            Get
                ' Reads the raw value through CStr, so a stored number such as 1.5 reads "1.5"
                ' whatever the column's NumberCellType DecimalPlaces says. Spread instead gives
                ' the value as formatted by the cell type.
                Return SheetView.TextOf(Value)
            End Get
            Set(value As String)
                ' Stores the given string itself as the value of every cell in the block, with no
                ' parsing by the cell type. In Spread, setting Text goes through the cell type's
                ' parser, so a NumberCellType cell would end up holding a number.
                SetAll(Sub(d) d.Value = value)
            End Set
        End Property
        Public Property Tag As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Tag)
            End Get
            Set(value As Object)
                SetAll(Sub(d) d.Tag = value)
            End Set
        End Property
        Public Property Note As String
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Note)
            End Get
            Set(value As String)
                SetAll(Sub(d) d.Note = value)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return sv.EffBack(RowAt(), cols(c1))
            End Get
            Set(value As Color)
                SetAll(Sub(d) d.BackColor = value)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return sv.EffFore(RowAt(), cols(c1))
            End Get
            Set(value As Color)
                SetAll(Sub(d) d.ForeColor = value)
            End Set
        End Property
        Public Property Font As Font
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Font)
            End Get
            Set(value As Font)
                SetAll(Sub(d) d.Font = value)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return sv.EffLocked(RowAt(), cols(c1))
            End Get
            Set(value As Boolean)
                SetAll(Sub(d) d.Locked = value)
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return sv.EffType(RowAt(), cols(c1))
            End Get
            Set(value As ICellType)
                SetAll(Sub(d) d.CellType = value)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return sv.EffAlign(RowAt(), cols(c1))
            End Get
            Set(value As CellHorizontalAlignment)
                SetAll(Sub(d) d.HorizontalAlignment = value)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Dim d = Data()
                Return If(d Is Nothing, CellVerticalAlignment.General, d.VerticalAlignment)
            End Get
            Set(value As CellVerticalAlignment)
                SetAll(Sub(d) d.VerticalAlignment = value)
            End Set
        End Property
        Public Property ColumnSpan As Integer
            Get
                Dim d = Data()
                Return If(d Is Nothing, 1, d.ColumnSpan)
            End Get
            Set(value As Integer)
                Dim d = Data(True)
                d.ColumnSpan = value : sv.Changed()
            End Set
        End Property
        Public Property RowSpan As Integer
            Get
                Dim d = Data()
                Return If(d Is Nothing, 1, d.RowSpan)
            End Get
            Set(value As Integer)
                Dim d = Data(True)
                d.RowSpan = value : sv.Changed()
            End Set
        End Property
    End Class

    Public Class CellCollection
        Private ReadOnly sv As SheetView, rows As List(Of Row), cols As List(Of Column)
        Friend Sub New(sheet As SheetView, rows As List(Of Row), cols As List(Of Column))
            sv = sheet : Me.rows = rows : Me.cols = cols
        End Sub
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(sv, rows, cols, row, column, row, column)
            End Get
        End Property
        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(sv, rows, cols, row, column, row2, column2)
            End Get
        End Property
        ''' <summary>The cell whose Tag is the given text.</summary>
        Default Public ReadOnly Property Item(tag As String) As Cell
            Get
                Return sv.GetCellFromTag(Nothing, tag)
            End Get
        End Property
        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function
        Public Function [Get](row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Return Item(row, column, row2, column2)
        End Function
    End Class

    Public Class RowCollection
        Private ReadOnly sv As SheetView, list As List(Of Row)
        Friend Sub New(sheet As SheetView, list As List(Of Row))
            sv = sheet : Me.list = list
            [Default] = New Row(sheet, Nothing)
        End Sub
        Public ReadOnly Property [Default] As Row
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                If index >= list.Count AndAlso index >= 0 Then sv.GrowRows(list, index + 1)
                Return list(index)
            End Get
        End Property
        ''' <summary>The row whose Tag or Label is the given text.</summary>
        Default Public ReadOnly Property Item(tag As String) As Row
            Get
                Return list.FirstOrDefault(Function(r) SheetView.TextOf(r.Tag) = tag OrElse r.Label = tag)
            End Get
        End Property
        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function
        Public Sub Add(index As Integer, count As Integer)
            sv.InsertRows(list, index, count)
        End Sub
        Public Sub Remove(index As Integer, count As Integer)
            sv.DeleteRows(list, index, count)
        End Sub
    End Class

    Public Class ColumnCollection
        Private ReadOnly sv As SheetView, list As List(Of Column)
        Friend Sub New(sheet As SheetView, list As List(Of Column))
            sv = sheet : Me.list = list
            [Default] = New Column(sheet, Nothing)
        End Sub
        Public ReadOnly Property [Default] As Column
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return list(index)
            End Get
        End Property
        ''' <summary>The column whose Tag, Label or DataField is the given text (Nothing when none).</summary>
        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return If(list.FirstOrDefault(Function(c) SheetView.TextOf(c.Tag) = name),
                       If(list.FirstOrDefault(Function(c) c.Label = name), list.FirstOrDefault(Function(c) c.DataField = name)))
            End Get
        End Property
        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function
        Public Function [Get](name As String) As Column
            Return Item(name)
        End Function
        Public Sub Add(index As Integer, count As Integer)
            For i = 0 To count - 1
                list.Insert(index, New Column(sv, list))
            Next
            sv.Changed()
        End Sub
        Public Sub Remove(index As Integer, count As Integer)
            list.RemoveRange(index, count)
            sv.Changed()
        End Sub
    End Class

    ''' <summary>The column header, row header or column footer of a sheet.</summary>
    Public Class SheetHeader
        Private ReadOnly sv As SheetView, isRowHeader As Boolean
        Friend ReadOnly HeaderRows As New List(Of Row), HeaderCols As New List(Of Column)
        Private _visible As Boolean = True
        Friend Sub New(sheet As SheetView, rowHeader As Boolean, count As Integer)
            sv = sheet : isRowHeader = rowHeader
            If rowHeader Then
                For i = 1 To count : HeaderCols.Add(New Column(sheet, HeaderCols)) : Next
                Cells = New CellCollection(sheet, sheet.RowList, HeaderCols)
                Columns = New ColumnCollection(sheet, HeaderCols)
                Rows = sheet.Rows
            Else
                For i = 1 To count : HeaderRows.Add(New Row(sheet, HeaderRows)) : Next
                Cells = New CellCollection(sheet, HeaderRows, sheet.ColumnList)
                Rows = New RowCollection(sheet, HeaderRows)
                Columns = sheet.Columns
            End If
        End Sub
        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property DefaultStyle As New NamedStyle()
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : sv.Changed()
            End Set
        End Property
        Public Property RowCount As Integer
            Get
                Return If(isRowHeader, sv.RowCount, HeaderRows.Count)
            End Get
            Set(value As Integer)
                If isRowHeader Then sv.RowCount = value : Return
                While HeaderRows.Count < value : HeaderRows.Add(New Row(sv, HeaderRows)) : End While
                If HeaderRows.Count > value Then HeaderRows.RemoveRange(value, HeaderRows.Count - value)
                sv.Changed()
            End Set
        End Property
        Public Property ColumnCount As Integer
            Get
                Return If(isRowHeader, HeaderCols.Count, sv.ColumnCount)
            End Get
            Set(value As Integer)
                If Not isRowHeader Then sv.ColumnCount = value : Return
                While HeaderCols.Count < value : HeaderCols.Add(New Column(sv, HeaderCols)) : End While
                If HeaderCols.Count > value Then HeaderCols.RemoveRange(value, HeaderCols.Count - value)
                sv.Changed()
            End Set
        End Property
        Friend ReadOnly Property Shown As Boolean
            Get
                Return _visible AndAlso If(isRowHeader, HeaderCols.Count, HeaderRows.Count) > 0
            End Get
        End Property
    End Class

    Public Class FilterBarInfo
        Public ReadOnly Property DefaultStyle As New NamedStyle()
    End Class

    Public Class GridLine
        Public Sub New(type As GridLineType)
            Me.Type = type
        End Sub
        Public ReadOnly Property Type As GridLineType
    End Class

    Public Enum GridLineType
        None
        Flat
        Lowered
        Raised
    End Enum

    ''' <summary>One sheet: its cells, rows, columns and headers.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend ReadOnly RowList As New List(Of Row), ColumnList As New List(Of Column)
        Private ReadOnly data As New Dictionary(Of (Row, Column), CellData)
        Private _name As String = "Sheet1", _visible As Boolean = True, _protect As Boolean = True
        Private _mode As OperationMode
        Friend Owner As FpSpread
        Friend ActiveRow, ActiveCol As Integer

        Public Sub New()
            Rows = New RowCollection(Me, RowList)
            Columns = New ColumnCollection(Me, ColumnList)
            Cells = New CellCollection(Me, RowList, ColumnList)
            ColumnHeader = New SheetHeader(Me, False, 1)
            RowHeader = New SheetHeader(Me, True, 1)
            ColumnFooter = New SheetHeader(Me, False, 0) With {.Visible = False}
        End Sub

        Public Sub New(name As String)
            Me.New()
            _name = name
        End Sub

        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property ColumnHeader As SheetHeader
        Public ReadOnly Property RowHeader As SheetHeader
        Public ReadOnly Property ColumnFooter As SheetHeader
        Public ReadOnly Property FilterBar As New FilterBarInfo()
        Public ReadOnly Property DefaultStyle As New NamedStyle()
        Public ReadOnly Property SheetCornerStyle As New NamedStyle()
        Public ReadOnly Property FilterBarHeaderStyle As New NamedStyle()
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property ActiveSkin As SheetSkin
        Public Property GrayAreaBackColor As Color
        Public Property HorizontalGridLine As GridLine
        Public Property VerticalGridLine As GridLine
        Public Property SelectionUnit As Model.SelectionUnit

        Public Property SheetName As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        ''' <summary>Locked cells refuse edits only while the sheet is protected.</summary>
        Public Property Protect As Boolean
            Get
                Return _protect
            End Get
            Set(value As Boolean)
                _protect = value : Changed()
            End Set
        End Property
        Public Property OperationMode As OperationMode
            Get
                Return _mode
            End Get
            Set(value As OperationMode)
                _mode = value : Changed()
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                If value > RowList.Count Then GrowRows(RowList, value) Else If value < RowList.Count Then DeleteRows(RowList, value, RowList.Count - value)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return ColumnList.Count
            End Get
            Set(value As Integer)
                If value > ColumnList.Count Then Columns.Add(ColumnList.Count, value - ColumnList.Count) Else If value < ColumnList.Count Then Columns.Remove(value, ColumnList.Count - value)
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return ActiveRow
            End Get
            Set(value As Integer)
                SetActiveCell(value, ActiveCol)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return ActiveCol
            End Get
            Set(value As Integer)
                SetActiveCell(ActiveRow, value)
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                If ActiveRow < 0 OrElse ActiveCol < 0 OrElse ActiveCol >= ColumnList.Count Then Return Nothing
                Return Cells(ActiveRow, ActiveCol)
            End Get
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            ActiveRow = row : ActiveCol = column
            If Owner IsNot Nothing Then Owner.ShowActiveCell(Me)
        End Sub

        Public Sub Reset()
            RowCount = 0 : ColumnCount = 0 : data.Clear()
        End Sub

        Public Sub AddRows(row As Integer, count As Integer)
            InsertRows(RowList, row, count)
        End Sub

        Public Sub RemoveRows(row As Integer, count As Integer)
            DeleteRows(RowList, row, count)
        End Sub

        ''' <summary>Clears the block (-1 for all rows or columns); dataOnly keeps the cells' styles.</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            Dim rs = If(row < 0, RowList.ToList, RowList.Skip(row).Take(rowCount).ToList)
            Dim cs = If(column < 0, ColumnList.ToList, ColumnList.Skip(column).Take(columnCount).ToList)
            For Each r In rs
                For Each c In cs
                    Dim d As CellData = Nothing
                    If Not data.TryGetValue((r, c), d) Then Continue For
                    If dataOnly Then d.Value = Nothing Else data.Remove((r, c))
                Next
            Next
            Changed()
        End Sub

        ''' <summary>The last row that holds data (-1 when none).</summary>
        Public Function GetLastNonEmptyRow(flags As NonEmptyItemFlag) As Integer
            For i = RowList.Count - 1 To 0 Step -1
                Dim r = RowList(i)
                If ColumnList.Any(Function(c) NonEmpty(r, c, flags)) Then Return i
            Next
            Return -1
        End Function

        Private Function NonEmpty(r As Row, c As Column, flags As NonEmptyItemFlag) As Boolean
            Dim d As CellData = Nothing
            If Not data.TryGetValue((r, c), d) Then Return False
            If (flags And NonEmptyItemFlag.Data) <> 0 AndAlso TextOf(d.Value) <> "" Then Return True
            If (flags And NonEmptyItemFlag.Tag) <> 0 AndAlso d.Tag IsNot Nothing Then Return True
            Return (flags And NonEmptyItemFlag.Style) <> 0
        End Function

        ''' <summary>The first cell after <paramref name="start"/> (row by row) whose Tag is <paramref name="tag"/>; Nothing when none.</summary>
        Public Function GetCellFromTag(start As Cell, tag As String) As Cell
            Dim sr = -1, sc = -1
            If start IsNot Nothing Then sr = start.Row.Index : sc = start.Column.Index
            For r = Math.Max(sr, 0) To RowList.Count - 1
                For c = If(r = sr, sc + 1, 0) To ColumnList.Count - 1
                    Dim d As CellData = Nothing
                    If data.TryGetValue((RowList(r), ColumnList(c)), d) AndAlso d.Tag IsNot Nothing AndAlso TextOf(d.Tag) = tag Then Return Cells(r, c)
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>The height the row needs to show all its text.</summary>
        Public Function GetPreferredRowHeight(row As Integer) As Single
            Dim h = 0
            For Each c In ColumnList.Where(Function(x) x.Visible)
                Dim t = Cells(row, c.Index).Text
                If t = "" Then Continue For
                Dim f = If(EffFont(RowList(row), c), Control.DefaultFont)
                h = Math.Max(h, TextRenderer.MeasureText(t, f, New Size(CInt(Math.Max(c.Width - 4, 1)), Integer.MaxValue), TextFormatFlags.WordBreak).Height)
            Next
            Return If(h = 0, Rows.Default.Height, h + 6)
        End Function

        ' ---- the store ----

        Friend Shared Function TextOf(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Return CStr(v)
        End Function

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Friend Function DataAt(r As Row, c As Column, create As Boolean) As CellData
            Dim d As CellData = Nothing
            If Not data.TryGetValue((r, c), d) AndAlso create Then
                d = New CellData(Me)
                data((r, c)) = d
            End If
            Return d
        End Function

        Friend Sub GrowRows(list As List(Of Row), count As Integer)
            If list.Count >= count Then Return
            InsertRows(list, list.Count, count - list.Count)
        End Sub

        Friend Sub InsertRows(list As List(Of Row), index As Integer, count As Integer)
            For i = 0 To count - 1
                list.Insert(index, New Row(Me, list))
            Next
            Changed()
        End Sub

        Friend Sub DeleteRows(list As List(Of Row), index As Integer, count As Integer)
            Dim gone = list.GetRange(index, count)
            list.RemoveRange(index, count)
            For Each k In data.Keys.Where(Function(x) gone.Contains(x.Item1)).ToList
                data.Remove(k)
            Next
            Changed()
        End Sub

        Friend Function LabelOf(r As Row, c As Column) As String
            Dim d As CellData = Nothing
            If c IsNot Nothing AndAlso ColumnHeader.HeaderRows.Count > 0 Then d = DataAt(ColumnHeader.HeaderRows.Last, c, False)
            If r IsNot Nothing AndAlso RowHeader.HeaderCols.Count > 0 Then d = DataAt(r, RowHeader.HeaderCols.Last, False)
            Return If(d Is Nothing OrElse d.Value Is Nothing, Nothing, TextOf(d.Value))
        End Function

        Friend Sub SetLabel(r As Row, c As Column, value As String)
            If c IsNot Nothing Then
                If ColumnHeader.HeaderRows.Count = 0 Then ColumnHeader.RowCount = 1
                DataAt(ColumnHeader.HeaderRows.Last, c, True).Value = value
            Else
                If RowHeader.HeaderCols.Count = 0 Then RowHeader.ColumnCount = 1
                DataAt(r, RowHeader.HeaderCols.Last, True).Value = value
            End If
            Changed()
        End Sub

        ''' <summary>The text a column header shows (blank under a spanning header cell).</summary>
        Friend Function HeaderText(c As Integer) As String
            If ColumnHeader.HeaderRows.Count = 0 Then Return ""
            Dim hr = ColumnHeader.HeaderRows.Last
            For i = 0 To c - 1
                Dim d = DataAt(hr, ColumnList(i), False)
                If d IsNot Nothing AndAlso i + d.ColumnSpan > c Then Return ""
            Next
            Dim l = LabelOf(Nothing, ColumnList(c))
            If l IsNot Nothing Then Return l
            If ReferenceStyle = Model.ReferenceStyle.R1C1 Then Return CStr(c + 1)
            Dim s = "", n = c + 1
            While n > 0
                s = ChrW(AscW("A"c) + (n - 1) Mod 26) & s : n = (n - 1) \ 26
            End While
            Return s
        End Function

        Private Function Pick(Of T)(r As Row, c As Column, getter As Func(Of StyleItem, T), isSet As Func(Of T, Boolean), fallback As T) As T
            For Each s In New StyleItem() {DataAt(r, c, False), r, c}
                If s IsNot Nothing AndAlso isSet(getter(s)) Then Return getter(s)
            Next
            Return fallback
        End Function

        Friend Function EffBack(r As Row, c As Column) As Color
            Return Pick(r, c, Function(s) s.BackColor, Function(v) Not v.IsEmpty, If(DefaultStyle.BackColor.IsEmpty, SystemColors.Window, DefaultStyle.BackColor))
        End Function
        Friend Function EffFore(r As Row, c As Column) As Color
            Return Pick(r, c, Function(s) s.ForeColor, Function(v) Not v.IsEmpty, If(DefaultStyle.ForeColor.IsEmpty, SystemColors.WindowText, DefaultStyle.ForeColor))
        End Function
        Friend Function EffFont(r As Row, c As Column) As Font
            Return Pick(r, c, Function(s) s.Font, Function(v) v IsNot Nothing, DefaultStyle.Font)
        End Function
        Friend Function EffType(r As Row, c As Column) As ICellType
            Return Pick(r, c, Function(s) s.CellType, Function(v) v IsNot Nothing, DefaultStyle.CellType)
        End Function
        Friend Function EffAlign(r As Row, c As Column) As CellHorizontalAlignment
            Return Pick(r, c, Function(s) s.HorizontalAlignment, Function(v) v <> CellHorizontalAlignment.General, DefaultStyle.HorizontalAlignment)
        End Function
        Friend Function EffLocked(r As Row, c As Column) As Boolean
            Return Pick(r, c, Function(s) s._locked, Function(v) v.HasValue, CType(DefaultStyle.Locked, Boolean?)).GetValueOrDefault
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

End Namespace
