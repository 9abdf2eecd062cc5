' Stand-in for the FarPoint Spread for Windows Forms grid control (FarPoint.Win.Spread.FpSpread and its events),
' a third-party grid library that no package registry serves. It is a UserControl showing its active sheet in a
' DataGridView (kept in step with the sheet's cells) and a strip of sheet tabs; typing edits text cells, a click
' toggles check box cells, and the events fire with the sheet's row and column.
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, x As Integer, y As Integer, button As MouseButtons, columnHeader As Boolean, rowHeader As Boolean)
            Me.Row = row : Me.Column = column : Me.X = x : Me.Y = y : Me.Button = button : Me.ColumnHeader = columnHeader : Me.RowHeader = rowHeader
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public Property Cancel As Boolean
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, editingControl As Control)
            Me.Row = row : Me.Column = column : Me.EditingControl = editingControl
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property EditingControl As Control
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    Public Class LeaveCellEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            Me.Row = row : Me.Column = column : Me.NewRow = newRow : Me.NewColumn = newColumn
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub CellClickEventHandler(sender As Object, e As CellClickEventArgs)
    Public Delegate Sub EditorNotifyEventHandler(sender As Object, e As EditorNotifyEventArgs)
    Public Delegate Sub ChangeEventHandler(sender As Object, e As ChangeEventArgs)
    Public Delegate Sub LeaveCellEventHandler(sender As Object, e As LeaveCellEventArgs)

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly owner As FpSpread
        Friend Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub
        ''' <summary>The sheet with the given SheetName (Nothing when none).</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As SheetView
            Get
                Return Me.FirstOrDefault(Function(s) s.SheetName = name)
            End Get
        End Property
        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets : Add(s) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = owner : owner.SheetChanged(item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            owner.SheetChanged(Nothing)
        End Sub
        Protected Overrides Sub ClearItems()
            For Each s In Me : s.Owner = Nothing : Next
            MyBase.ClearItems()
            owner.SheetChanged(Nothing)
        End Sub
    End Class

    ''' <summary>The grid control: shows the active sheet.</summary>
    Public Class FpSpread
        Inherits UserControl
        Implements ISupportInitialize

        Public Class ScrollBarSettings
            Public Property Buttons As FpScrollBarButtonCollection
            Public Property Name As String
            Public Property Renderer As EnhancedScrollBarRenderer
        End Class

        Private WithEvents grid As New DataGridView()
        Private ReadOnly tabs As New ToolStrip() With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
        Private _active As Integer, _hPolicy, _vPolicy As ScrollBarPolicy, _tabPolicy As TabStripPolicy
        Private syncing, pending As Boolean, initDepth, prevRow, prevCol As Integer
        Private editBox As Control

        Public Event CellClick As CellClickEventHandler
        Public Event CellDoubleClick As CellClickEventHandler
        Public Event ButtonClicked As EditorNotifyEventHandler
        Public Event EditChange As EditorNotifyEventHandler
        Public Event Change As ChangeEventHandler
        Public Event LeaveCell As LeaveCellEventHandler
        Public Event ActiveSheetChanged As EventHandler

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            grid.Dock = DockStyle.Fill
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            grid.AllowUserToResizeRows = False
            grid.BackgroundColor = Color.White
            grid.BorderStyle = System.Windows.Forms.BorderStyle.None
            grid.RowHeadersWidth = 30
            grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            grid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Controls.Add(grid)
            Controls.Add(tabs)
            AddHandler grid.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler grid.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler grid.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler grid.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler grid.MouseUp, Sub(s, e) OnMouseUp(e)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property NamedStyles As New NamedStyleCollection()
        Public ReadOnly Property HorizontalScrollBar As New ScrollBarSettings()
        Public ReadOnly Property VerticalScrollBar As New ScrollBarSettings()
        Public Property Skin As SpreadSkin
        Public Property FocusRenderer As Object
        Public Property PaintSelectionBorder As Boolean = True
        Public Property PaintSelectionHeader As Boolean = True
        Public Property RetainSelectionBlock As Boolean = True

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _hPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _hPolicy = value : ApplyScrollBars()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _vPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _vPolicy = value : ApplyScrollBars()
            End Set
        End Property

        Public Property TabStripPolicy As TabStripPolicy
            Get
                Return _tabPolicy
            End Get
            Set(value As TabStripPolicy)
                _tabPolicy = value : SheetChanged(Nothing)
            End Set
        End Property

        Public Property ActiveSheetIndex As Integer
            Get
                Return If(Sheets.Count = 0, -1, Math.Min(_active, Sheets.Count - 1))
            End Get
            Set(value As Integer)
                If value = _active Then Return
                If grid.IsCurrentCellInEditMode Then grid.EndEdit()
                _active = value
                SheetChanged(Nothing)
                RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                Dim i = ActiveSheetIndex
                Return If(i < 0, Nothing, Sheets(i))
            End Get
            Set(value As SheetView)
                Dim i = Sheets.IndexOf(value)
                If i >= 0 Then ActiveSheetIndex = i
            End Set
        End Property

        Private Sub ApplyScrollBars()
            Dim h = _hPolicy <> ScrollBarPolicy.Never, v = _vPolicy <> ScrollBarPolicy.Never
            grid.ScrollBars = If(h, If(v, ScrollBars.Both, ScrollBars.Horizontal), If(v, ScrollBars.Vertical, ScrollBars.None))
        End Sub

        ' ---- keeping the grid in step with the active sheet ----

        ''' <summary>A sheet changed: show it again once the current work is done.</summary>
        Friend Sub SheetChanged(sheet As SheetView)
            If syncing OrElse pending Then Return
            pending = True
            If initDepth = 0 AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf SyncGrid))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If pending Then SyncGrid()
        End Sub

        Friend Sub ShowActiveCell(sheet As SheetView)
            If sheet Is ActiveSheet AndAlso Not pending Then SyncCurrent(sheet)
        End Sub

        Private Sub SyncGrid()
            pending = False
            If IsDisposed Then Return
            syncing = True
            Try
                SyncTabs()
                Dim sv = ActiveSheet
                If sv Is Nothing OrElse sv.ColumnCount = 0 Then
                    grid.CancelEdit() : grid.Rows.Clear() : grid.Columns.Clear()
                    Return
                End If
                grid.BackgroundColor = If(sv.GrayAreaBackColor.IsEmpty, Color.White, sv.GrayAreaBackColor)
                Dim hNone = sv.HorizontalGridLine IsNot Nothing AndAlso sv.HorizontalGridLine.Type = GridLineType.None
                Dim vNone = sv.VerticalGridLine IsNot Nothing AndAlso sv.VerticalGridLine.Type = GridLineType.None
                grid.CellBorderStyle = If(hNone, If(vNone, DataGridViewCellBorderStyle.None, DataGridViewCellBorderStyle.SingleVertical), If(vNone, DataGridViewCellBorderStyle.SingleHorizontal, DataGridViewCellBorderStyle.Single))
                grid.ColumnHeadersVisible = sv.ColumnHeader.Shown
                grid.RowHeadersVisible = sv.RowHeader.Shown
                If sv.RowHeader.Shown Then grid.RowHeadersWidth = Math.Max(CInt(sv.RowHeader.Columns(0).Width), 4)
                If sv.ColumnHeader.Shown Then grid.ColumnHeadersHeight = Math.Max(CInt(sv.ColumnHeader.Rows(sv.ColumnHeader.RowCount - 1).Height), 4)
                Dim readOnlySheet = sv.OperationMode = OperationMode.ReadOnly OrElse sv.OperationMode = OperationMode.RowMode OrElse sv.OperationMode = OperationMode.SingleSelect OrElse sv.OperationMode = OperationMode.MultiSelect OrElse sv.OperationMode = OperationMode.ExtendedSelect
                grid.SelectionMode = If(sv.OperationMode = OperationMode.Normal OrElse sv.OperationMode = OperationMode.ReadOnly, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
                grid.MultiSelect = sv.OperationMode = OperationMode.MultiSelect OrElse sv.OperationMode = OperationMode.ExtendedSelect
                While grid.Columns.Count < sv.ColumnCount
                    grid.Columns.Add(New DataGridViewTextBoxColumn() With {.SortMode = DataGridViewColumnSortMode.NotSortable})
                End While
                While grid.Columns.Count > sv.ColumnCount
                    grid.Columns.RemoveAt(grid.Columns.Count - 1)
                End While
                For c = 0 To sv.ColumnCount - 1
                    Dim col = sv.Columns(c), gc = grid.Columns(c)
                    gc.HeaderText = sv.HeaderText(c)
                    gc.Width = Math.Max(CInt(col.Width), 2)
                    gc.Visible = col.Visible
                    gc.Resizable = If(col.Resizable, DataGridViewTriState.True, DataGridViewTriState.False)
                Next
                If grid.RowCount <> sv.RowCount Then grid.RowCount = sv.RowCount
                For r = 0 To sv.RowCount - 1
                    Dim row = sv.Rows(r), gr = grid.Rows(r)
                    gr.Height = Math.Max(CInt(row.Height), 2)
                    If gr.Visible <> row.Visible Then
                        Try
                            gr.Visible = row.Visible
                        Catch ex As InvalidOperationException
                        End Try
                    End If
                    If sv.RowHeader.Shown Then gr.HeaderCell.Value = If(row.Label, CStr(r + 1))
                    For c = 0 To sv.ColumnCount - 1
                        SyncCell(sv, r, c, readOnlySheet)
                    Next
                Next
                SyncCurrent(sv)
                grid.Invalidate()
            Finally
                syncing = False
            End Try
        End Sub

        Private Sub SyncCell(sv As SheetView, r As Integer, c As Integer, readOnlySheet As Boolean)
            Dim cell = sv.Cells(r, c), ct = cell.CellType
            Dim want As Type = GetType(DataGridViewTextBoxCell)
            If TypeOf ct Is CheckBoxCellType Then
                want = GetType(CaptionCheckBoxCell)
            ElseIf TypeOf ct Is ComboBoxCellType Then
                want = GetType(DataGridViewComboBoxCell)
            ElseIf TypeOf ct Is ButtonCellType Then
                want = GetType(DataGridViewButtonCell)
            End If
            Dim gcell = grid.Rows(r).Cells(c)
            If grid.IsCurrentCellInEditMode AndAlso gcell Is grid.CurrentCell Then Return ' the user is typing in it
            If gcell.GetType IsNot want Then
                gcell = CType(Activator.CreateInstance(want), DataGridViewCell)
                Try
                    grid.Rows(r).Cells(c) = gcell
                Catch ex As InvalidOperationException
                    gcell = grid.Rows(r).Cells(c)
                End Try
            End If
            Dim v = cell.Value
            If TypeOf gcell Is CaptionCheckBoxCell Then
                CType(gcell, CaptionCheckBoxCell).Caption = CType(ct, CheckBoxCellType).Caption
                gcell.Value = IsTrue(v)
            ElseIf TypeOf gcell Is DataGridViewComboBoxCell Then
                Dim cb = CType(gcell, DataGridViewComboBoxCell), items = If(CType(ct, ComboBoxCellType).Items, New String() {})
                If Not cb.Items.Cast(Of Object).SequenceEqual(items) Then cb.Items.Clear() : cb.Items.AddRange(items)
                gcell.Value = If(items.Contains(cell.Text), cell.Text, Nothing)
            ElseIf TypeOf gcell Is DataGridViewButtonCell Then
                Dim t = CType(ct, ButtonCellType).Text
                gcell.Value = If(String.IsNullOrEmpty(t), cell.Text, t)
            Else
                Dim t = cell.Text
                Dim n = TryCast(ct, NumberCellType)
                If n IsNot Nothing AndAlso IsNumeric(v) Then t = CDbl(v).ToString(If(n.ShowSeparator, "N", "F") & n.DecimalPlaces)
                gcell.Value = t
                Dim tc = TryCast(ct, TextCellType)
                If tc IsNot Nothing Then CType(gcell, DataGridViewTextBoxCell).MaxInputLength = If(tc.MaxLength > 0, tc.MaxLength, 32767)
                gcell.Style.WrapMode = If(tc IsNot Nothing AndAlso (tc.Multiline OrElse tc.WordWrap), DataGridViewTriState.True, DataGridViewTriState.NotSet)
            End If
            Dim st = gcell.Style
            st.BackColor = cell.BackColor
            st.ForeColor = cell.ForeColor
            st.Font = sv.EffFont(sv.Rows(r), sv.Columns(c))
            st.Alignment = AlignOf(cell.HorizontalAlignment, cell.VerticalAlignment, TypeOf ct Is NumberCellType)
            ' the active cell shows by its focus frame; row modes shade the selected row
            st.SelectionBackColor = If(grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect, Color.FromArgb(200, 220, 245), st.BackColor)
            st.SelectionForeColor = st.ForeColor
            ' check boxes and buttons are worked by the click handler
            gcell.ReadOnly = readOnlySheet OrElse (sv.Protect AndAlso cell.Locked) OrElse TypeOf ct Is ButtonCellType OrElse TypeOf ct Is CheckBoxCellType
            gcell.ToolTipText = cell.Note
        End Sub

        Private Shared Function AlignOf(h As CellHorizontalAlignment, v As CellVerticalAlignment, numeric As Boolean) As DataGridViewContentAlignment
            If h = CellHorizontalAlignment.General Then h = If(numeric, CellHorizontalAlignment.Right, CellHorizontalAlignment.Left)
            Dim col = CInt(h) - 1 ' Left 0, Center 1, Right 2
            Select Case v
                Case CellVerticalAlignment.Top : Return CType(1 << col, DataGridViewContentAlignment)
                Case CellVerticalAlignment.Bottom : Return CType(256 << col, DataGridViewContentAlignment)
                Case Else : Return CType(16 << col, DataGridViewContentAlignment)
            End Select
        End Function

        Private Shared Function IsTrue(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Dim s = CStr(v).Trim
            Return s = "1" OrElse s.Equals("True", StringComparison.OrdinalIgnoreCase)
        End Function

        Private Sub SyncCurrent(sv As SheetView)
            Dim r = sv.ActiveRow, c = sv.ActiveCol
            If r < 0 OrElse c < 0 OrElse r >= grid.RowCount OrElse c >= grid.ColumnCount Then Return
            If Not grid.Rows(r).Visible OrElse Not grid.Columns(c).Visible Then Return
            Dim was = syncing
            syncing = True
            Try
                grid.CurrentCell = grid(c, r)
                prevRow = r : prevCol = c
            Catch ex As InvalidOperationException
            Finally
                syncing = was
            End Try
        End Sub

        Private Sub SyncTabs()
            Dim visible = Sheets.Where(Function(s) s.Visible).ToList
            tabs.Visible = _tabPolicy = TabStripPolicy.Always OrElse (_tabPolicy = TabStripPolicy.AsNeeded AndAlso visible.Count > 1)
            tabs.Items.Clear()
            For Each s In visible
                Dim sheet = s
                Dim b = New ToolStripButton(s.SheetName) With {.Checked = s Is ActiveSheet}
                AddHandler b.Click, Sub() ActiveSheet = sheet
                tabs.Items.Add(b)
            Next
        End Sub

        ' ---- what the user does in the grid goes to the sheet ----

        Private Sub grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellValueChanged
            If syncing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return
            Dim gcell = grid(e.ColumnIndex, e.RowIndex)
            syncing = True
            Try
                sv.Cells(e.RowIndex, e.ColumnIndex).Value = gcell.Value
            Finally
                syncing = False
            End Try
            RaiseEvent Change(Me, New ChangeEventArgs(e.RowIndex, e.ColumnIndex))
        End Sub

        Private Sub grid_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grid.CurrentCellDirtyStateChanged
            If grid.IsCurrentCellDirty AndAlso TypeOf grid.CurrentCell Is DataGridViewComboBoxCell Then
                grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Private Sub grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellContentClick
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso TypeOf grid(e.ColumnIndex, e.RowIndex) Is DataGridViewButtonCell Then
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(e.RowIndex, e.ColumnIndex, Nothing))
            End If
        End Sub

        Private Function ClickArgs(e As DataGridViewCellMouseEventArgs) As CellClickEventArgs
            Dim colHeader = e.RowIndex < 0, rowHeader = e.ColumnIndex < 0
            Return New CellClickEventArgs(Math.Max(e.RowIndex, 0), Math.Max(e.ColumnIndex, 0), e.X, e.Y, e.Button, colHeader, rowHeader)
        End Function

        Private Sub grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
            ' This stub raises CellClick and then goes on without reading e.Cancel. In FarPoint
            ' Spread, setting Cancel in a CellClick handler stops the control's default handling
            ' of that click.
            RaiseEvent CellClick(Me, ClickArgs(e))
            If e.Button = MouseButtons.Left AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then ToggleCheck(e.RowIndex, e.ColumnIndex)
        End Sub

        ''' <summary>A click (or the space key) on an unlocked check box cell flips its value.</summary>
        Private Sub ToggleCheck(r As Integer, c As Integer)
            Dim sv = ActiveSheet
            If sv Is Nothing OrElse r >= grid.RowCount OrElse c >= grid.ColumnCount Then Return
            Dim cell = sv.Cells(r, c)
            If Not TypeOf cell.CellType Is CheckBoxCellType OrElse (sv.Protect AndAlso cell.Locked) OrElse sv.OperationMode <> OperationMode.Normal Then Return
            Dim v = Not IsTrue(cell.Value)
            syncing = True
            Try
                cell.Value = v
                grid(c, r).Value = v
            Finally
                syncing = False
            End Try
            RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(r, c, Nothing))
            RaiseEvent Change(Me, New ChangeEventArgs(r, c))
        End Sub

        Private Sub grid_KeyDown(sender As Object, e As KeyEventArgs) Handles grid.KeyDown
            If e.KeyCode = Keys.Space AndAlso grid.CurrentCell IsNot Nothing AndAlso TypeOf grid.CurrentCell Is DataGridViewCheckBoxCell Then
                ToggleCheck(grid.CurrentCell.RowIndex, grid.CurrentCell.ColumnIndex)
                e.Handled = True
            End If
        End Sub

        ''' <summary>Draws a column header cell that spans columns across them.</summary>
        Private Sub grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grid.CellPainting
            Dim sv = ActiveSheet
            If e.RowIndex <> -1 OrElse e.ColumnIndex < 0 OrElse sv Is Nothing OrElse sv.ColumnHeader.RowCount = 0 OrElse e.ColumnIndex >= sv.ColumnCount Then Return
            Dim hr = sv.ColumnHeader.RowCount - 1, first = -1, span = 1
            For i = e.ColumnIndex To 0 Step -1
                Dim s = sv.ColumnHeader.Cells(hr, i).ColumnSpan
                If s > 1 AndAlso i + s > e.ColumnIndex Then first = i : span = s : Exit For
            Next
            If first < 0 Then Return
            Dim x = e.CellBounds.X, w = 0
            For i = first To Math.Min(first + span, sv.ColumnCount) - 1
                If Not grid.Columns(i).Visible Then Continue For
                If i < e.ColumnIndex Then x -= grid.Columns(i).Width
                w += grid.Columns(i).Width
            Next
            e.PaintBackground(e.CellBounds, False)
            Dim g = e.Graphics, clip = g.Clip
            g.SetClip(e.CellBounds)
            TextRenderer.DrawText(g, sv.ColumnHeader.Cells(hr, first).Text, e.CellStyle.Font, New Rectangle(x, e.CellBounds.Y, w, e.CellBounds.Height), e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            g.Clip = clip
            e.Handled = True
        End Sub

        Private Sub grid_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grid.CellMouseDoubleClick
            RaiseEvent CellDoubleClick(Me, ClickArgs(e))
        End Sub

        Private Sub grid_CurrentCellChanged(sender As Object, e As EventArgs) Handles grid.CurrentCellChanged
            If syncing OrElse grid.CurrentCell Is Nothing Then Return
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return
            Dim r = grid.CurrentCell.RowIndex, c = grid.CurrentCell.ColumnIndex
            If r = prevRow AndAlso c = prevCol Then Return
            ' Cancel on these arguments is never read after the event, so a handler cannot keep
            ' the active cell here. In FarPoint Spread, setting Cancel in LeaveCell stops the move
            ' to the new cell.
            RaiseEvent LeaveCell(Me, New LeaveCellEventArgs(prevRow, prevCol, r, c))
            prevRow = r : prevCol = c
            sv.ActiveRow = r : sv.ActiveCol = c
        End Sub

        Private Sub grid_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grid.EditingControlShowing
            If editBox IsNot Nothing Then RemoveHandler editBox.TextChanged, AddressOf EditBox_TextChanged
            editBox = e.Control
            AddHandler editBox.TextChanged, AddressOf EditBox_TextChanged
        End Sub

        Private Sub EditBox_TextChanged(sender As Object, e As EventArgs)
            If grid.CurrentCell IsNot Nothing AndAlso grid.IsCurrentCellInEditMode Then
                RaiseEvent EditChange(Me, New EditorNotifyEventArgs(grid.CurrentCell.RowIndex, grid.CurrentCell.ColumnIndex, editBox))
            End If
        End Sub

        Private Sub grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grid.CellBeginEdit
            Dim sv = ActiveSheet
            If sv IsNot Nothing AndAlso sv.Protect AndAlso sv.Cells(e.RowIndex, e.ColumnIndex).Locked Then e.Cancel = True
        End Sub

        Private Sub grid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grid.DataError
            e.ThrowException = False
        End Sub

        Private Sub grid_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grid.ColumnWidthChanged
            If syncing OrElse ActiveSheet Is Nothing OrElse e.Column.Index >= ActiveSheet.ColumnCount Then Return
            syncing = True
            ActiveSheet.Columns(e.Column.Index).Width = e.Column.Width
            syncing = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initDepth += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initDepth = Math.Max(initDepth - 1, 0)
            If initDepth = 0 AndAlso pending AndAlso IsHandleCreated Then SyncGrid()
        End Sub
    End Class

    ''' <summary>A check box cell that draws its caption beside the box.</summary>
    Friend Class CaptionCheckBoxCell
        Inherits DataGridViewCheckBoxCell
        Public Property Caption As String
        Public Overrides Function Clone() As Object
            Dim c = CType(MyBase.Clone(), CaptionCheckBoxCell)
            c.Caption = Caption
            Return c
        End Function
        Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, elementState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
            Dim centre = String.IsNullOrEmpty(Caption) AndAlso (cellStyle.Alignment And (DataGridViewContentAlignment.TopCenter Or DataGridViewContentAlignment.MiddleCenter Or DataGridViewContentAlignment.BottomCenter)) <> 0
            Dim box = New Rectangle(If(centre, cellBounds.X + (cellBounds.Width - 13) \ 2, cellBounds.X + 3), cellBounds.Y + (cellBounds.Height - 13) \ 2, 13, 13)
            Dim checkedNow = TypeOf value Is Boolean AndAlso CBool(value)
            ControlPaint.DrawCheckBox(graphics, box, If(checkedNow, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            If Not String.IsNullOrEmpty(Caption) Then
                Dim r = New Rectangle(box.Right + 3, cellBounds.Y, Math.Max(cellBounds.Right - box.Right - 4, 0), cellBounds.Height)
                TextRenderer.DrawText(graphics, Caption, cellStyle.Font, r, cellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            End If
        End Sub
    End Class

End Namespace
