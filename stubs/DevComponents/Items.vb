' Stand-in for the DevComponents control suite (DotNetBar: third-party, not served by any registry): the items that
' bars, item panels, tab strips, context menus and drop-down buttons hold. Each item shows itself as one WinForms
' tool-strip item (a menu item, label, combo, toggle or hosted control) made when it is first placed, so an item
' in an ItemPanel, Bar or tab strip is a clickable button and its SubItems are its drop-down menu.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    ''' <summary>A list of items that tells its owner when it changes.</summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly _changed As Action

        Friend Sub New(changed As Action)
            _changed = changed
        End Sub

        Public Sub AddRange(range As BaseItem())
            For Each it In range
                Items.Add(it)
                it.ContainerChanged = _changed
            Next
            _changed?.Invoke()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            item.ContainerChanged = _changed
            _changed?.Invoke()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As BaseItem)
            MyBase.SetItem(index, item)
            item.ContainerChanged = _changed
            _changed?.Invoke()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _changed?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _changed?.Invoke()
        End Sub
    End Class

    ''' <summary>Base of every item; shown through one tool-strip item.</summary>
    Public Class BaseItem
        Inherits Component

        Private _text As String = ""
        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Private _view As ToolStripItem
        Private _subItems As SubItemsCollection
        ''' <summary>Set by the collection holding the item: rebuilds the container's strip.</summary>
        Friend ContainerChanged As Action

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property BeginGroup As Boolean
        Public Property GlobalItem As Boolean

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                If _subItems Is Nothing Then _subItems = New SubItemsCollection(AddressOf SubItemsChanged)
                Return _subItems
            End Get
        End Property

        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If _view IsNot Nothing Then _view.Text = ViewText()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If _view IsNot Nothing Then _view.Available = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If _view IsNot Nothing Then _view.Enabled = value
            End Set
        End Property

        ''' <summary>The tool-strip item that shows this item (Nothing when it has nothing to show yet).</summary>
        Friend ReadOnly Property View As ToolStripItem
            Get
                If _view Is Nothing Then
                    _view = CreateView()
                    If _view Is Nothing Then Return Nothing
                    _view.Text = ViewText()
                    _view.Available = _visible
                    _view.Enabled = _enabled
                    SetupView(_view)
                    If _subItems IsNot Nothing AndAlso _subItems.Count > 0 Then SubItemsChanged()
                End If
                Return _view
            End Get
        End Property

        Friend ReadOnly Property HasView As Boolean
            Get
                Return _view IsNot Nothing
            End Get
        End Property

        Protected Overridable Function CreateView() As ToolStripItem
            Return New ToolStripMenuItem
        End Function

        Protected Overridable Sub SetupView(v As ToolStripItem)
        End Sub

        Protected Overridable Function ViewText() As String
            Return _text
        End Function

        Protected Sub RefreshViewText()
            If _view IsNot Nothing Then _view.Text = ViewText()
        End Sub

        Private Sub SubItemsChanged()
            Dim menu = TryCast(_view, ToolStripDropDownItem)
            If menu IsNot Nothing Then ItemViews.Fill(menu.DropDownItems, SubItems)
            ContainerChanged?.Invoke()
        End Sub

        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class

    ''' <summary>Fills tool-strip item lists from items: item containers are laid out flat, BeginGroup puts a separator.</summary>
    Friend Module ItemViews
        Sub Fill(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            target.Clear()
            For Each it In items.ToList()
                Add(target, it)
            Next
        End Sub

        Private Sub Add(target As ToolStripItemCollection, it As BaseItem)
            If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
            If TypeOf it Is ItemContainer Then
                For Each s In it.SubItems.ToList()
                    Add(target, s)
                Next
                Return
            End If
            Dim v = it.View
            If v Is Nothing Then Return
            ' An item shows in one place at a time: it leaves the strip or menu that showed it before.
            If v.Owner IsNot Nothing AndAlso v.Owner.Items IsNot target Then v.Owner.Items.Remove(v)
            target.Add(v)
        End Sub

        ''' <summary>A pop-up menu of the items, shown under a control.</summary>
        Sub ShowMenu(items As IEnumerable(Of BaseItem), owner As Control, location As Point)
            Dim menu As New ContextMenuStrip
            Fill(menu.Items, items)
            ' Shown once the click that asks for it is finished, or the ending click closes it again.
            owner.BeginInvoke(New Action(Sub() menu.Show(owner, location)))
        End Sub
    End Module

    ''' <summary>A command button or menu entry; its SubItems drop down.</summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private _image As Image
        Private _foreColor As Color = Color.Empty

        Public Event Click As EventHandler

        Public Property AutoExpandOnClick As Boolean
        Public Property ButtonStyle As eButtonStyle
        Public Property ColorTable As eButtonColor
        Public Property FixedSize As Size
        Public Property ImagePaddingHorizontal As Integer
        Public Property ImagePaddingVertical As Integer
        Public Property ImagePosition As eImagePosition
        Public Property ItemAlignment As eItemAlignment
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public ReadOnly Property Shortcuts As New List(Of eShortcut)

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If HasView Then View.Image = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                If HasView AndAlso Not value.IsEmpty Then View.ForeColor = value
            End Set
        End Property

        Protected Overrides Sub SetupView(v As ToolStripItem)
            v.Image = _image
            If Not _foreColor.IsEmpty Then v.ForeColor = _foreColor
            AddHandler v.Click, Sub(s, e) OnClick(e)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
    End Class

    ''' <summary>Picks a colour (a menu entry opening the colour dialog); SelectedColorChanged follows a change.</summary>
    Public Class ColorPickerDropDown
        Inherits ButtonItem

        Private _color As Color = Color.Empty

        Public Event SelectedColorChanged As EventHandler

        Public Property SelectedColorImageRectangle As Rectangle

        Public Property SelectedColor As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                If _color = value Then Return
                _color = value
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using dlg As New ColorDialog With {.Color = _color}
                If dlg.ShowDialog() = DialogResult.OK Then SelectedColor = dlg.Color
            End Using
        End Sub
    End Class

    ''' <summary>A caption line in a menu or bar.</summary>
    Public Class LabelItem
        Inherits BaseItem

        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property BorderSide As eBorderSide
        Public Property BorderType As eBorderType
        Public Property SingleLineColor As Color
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingTop As Integer

        Protected Overrides Function CreateView() As ToolStripItem
            Return New ToolStripLabel
        End Function

        Protected Overrides Sub SetupView(v As ToolStripItem)
            If Not ForeColor.IsEmpty Then v.ForeColor = ForeColor
            v.Font = New Font(v.Font, FontStyle.Bold)
        End Sub
    End Class

    ''' <summary>An on/off switch; Value follows the toggle and raises ValueChanged.</summary>
    Public Class SwitchButtonItem
        Inherits BaseItem

        Private _value As Boolean

        Public Event ValueChanged As EventHandler

        Public Property Value As Boolean
            Get
                Return _value
            End Get
            Set(v As Boolean)
                If _value = v Then Return
                _value = v
                If HasView Then DirectCast(View, ToolStripButton).Checked = v
                RefreshViewText()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Function CreateView() As ToolStripItem
            Return New ToolStripButton With {.CheckOnClick = True, .Checked = _value}
        End Function

        Protected Overrides Sub SetupView(v As ToolStripItem)
            AddHandler DirectCast(v, ToolStripButton).CheckedChanged, Sub(s, e) Value = DirectCast(s, ToolStripButton).Checked
        End Sub

        Protected Overrides Function ViewText() As String
            Return (Text & " " & If(_value, "ON", "OFF")).Trim()
        End Function
    End Class

    ''' <summary>Groups items; in a menu its items are laid out in place.</summary>
    Public Class ItemContainer
        Inherits BaseItem
        Public Property BackgroundStyle As New ElementStyle
        Public Property TitleStyle As New ElementStyle
        Public Property ResizeItemsToFit As Boolean = True
    End Class

    ''' <summary>Hosts a control (e.g. a ButtonX) among the items.</summary>
    Public Class ControlContainerItem
        Inherits BaseItem

        Private _control As Control

        Public Property AllowItemResize As Boolean = True
        Public Property MenuVisibility As eMenuVisibility

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                ContainerChanged?.Invoke()
            End Set
        End Property

        Protected Overrides Function CreateView() As ToolStripItem
            If _control Is Nothing Then Return Nothing
            Return New ToolStripControlHost(_control) With {.AutoSize = False, .Size = _control.Size}
        End Function

        ''' <summary>The host shows the control's own text.</summary>
        Protected Overrides Function ViewText() As String
            Return _control.Text
        End Function
    End Class

    ''' <summary>A drop-down list among the items; Items are shown by their text.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem

        Private ReadOnly _combo As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private _fontCombo As Boolean

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            AddHandler _combo.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return _combo.Items
            End Get
        End Property

        ''' <summary>The combo's own text; setting it selects the entry of that text.</summary>
        Public Overrides Property Text As String
            Get
                Return _combo.Text
            End Get
            Set(value As String)
                _combo.Text = value
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return _combo.SelectedIndex
            End Get
            Set(value As Integer)
                _combo.SelectedIndex = value
            End Set
        End Property

        Public Property ComboWidth As Integer
            Get
                Return _combo.Width
            End Get
            Set(value As Integer)
                _combo.Width = value
            End Set
        End Property

        Public Property DropDownWidth As Integer
            Get
                Return _combo.DropDownWidth
            End Get
            Set(value As Integer)
                _combo.DropDownWidth = value
            End Set
        End Property

        Public Property DropDownHeight As Integer
            Get
                Return _combo.DropDownHeight
            End Get
            Set(value As Integer)
                _combo.DropDownHeight = value
            End Set
        End Property

        ''' <summary>Kept only: a height set on the plain list leaves its entries blank under Mono.</summary>
        Public Property ItemHeight As Integer

        ''' <summary>True lists the installed font families.</summary>
        Public Property FontCombo As Boolean
            Get
                Return _fontCombo
            End Get
            Set(value As Boolean)
                _fontCombo = value
                If value AndAlso _combo.Items.Count = 0 Then
                    _combo.Items.AddRange(FontFamily.Families.Select(Function(f) CObj(f.Name)).ToArray())
                End If
            End Set
        End Property

        Protected Overrides Function CreateView() As ToolStripItem
            Return _combo
        End Function

        ''' <summary>The combo keeps its own text (the selected entry).</summary>
        Protected Overrides Function ViewText() As String
            Return _combo.Text
        End Function
    End Class
End Namespace
