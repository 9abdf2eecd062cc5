' Stand-in for the DevComponents control suite (DotNetBar: third-party, not served by any registry): the tab controls
' SuperTabControl and TabControl. A tool strip shows the tabs (and any buttons, combos or switches placed among them);
' clicking a tab selects it and shows its attached panel, hiding the others, and raises the selection events.
' Selections set while the designer initialises (between BeginInit and EndInit) are applied quietly at EndInit.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    ''' <summary>Common part of the tab controls: the tab strip, Tabs, the selection and the panels.</summary>
    Public MustInherit Class TabStripHost
        Inherits Control
        Implements ISupportInitialize

        Protected ReadOnly Strip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden,
                                                       .RenderMode = ToolStripRenderMode.System, .CanOverflow = True}
        Private ReadOnly _tabs As SubItemsCollection
        Private _selected As BaseItem
        Private _pendingIndex As Integer = -1
        Private _initializing As Boolean
        Private _tabFont As Font
        Private _selectedTabFont As Font

        Protected Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _tabs = New SubItemsCollection(AddressOf TabsChanged)
            Me.Controls.Add(Strip)
            AddHandler Strip.MouseUp, Sub(s, e)
                                          OnStripMouseClick(e)
                                          OnMouseUp(e)
                                      End Sub
        End Sub

        Public ReadOnly Property Tabs As SubItemsCollection
            Get
                Return _tabs
            End Get
        End Property

        ''' <summary>
        ''' CanReorderTabs and the two spacing values are only stored: tabs cannot be dragged into a
        ''' new order and keep the tool strip's own spacing, while DotNetBar uses these to allow
        ''' drag reordering and to space its tabs.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property TabHorizontalSpacing As Integer
        Public Property TabVerticalSpacing As Integer

        Public Property TabFont As Font
            Get
                Return If(_tabFont, Font)
            End Get
            Set(value As Font)
                _tabFont = value
                Strip.Font = value
                UpdateViews()
            End Set
        End Property

        Public Property SelectedTabFont As Font
            Get
                Return If(_selectedTabFont, TabFont)
            End Get
            Set(value As Font)
                _selectedTabFont = value
                UpdateViews()
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                If _selected Is Nothing Then Return _pendingIndex
                Return _tabs.IndexOf(_selected)
            End Get
            Set(value As Integer)
                If _initializing OrElse value < 0 OrElse value >= _tabs.Count Then
                    _pendingIndex = value
                Else
                    SelectItem(_tabs(value), True)
                End If
            End Set
        End Property

        Protected ReadOnly Property SelectedItem As BaseItem
            Get
                Return _selected
            End Get
        End Property

        Protected Sub SetSelectedItem(item As BaseItem)
            If _initializing Then
                _selected = item
                _pendingIndex = -1
            Else
                SelectItem(item, True)
            End If
        End Sub

        Protected MustOverride Function IsTab(item As BaseItem) As Boolean
        Protected MustOverride Function AttachedControlOf(item As BaseItem) As Control
        ''' <summary>Returns True to cancel the change.</summary>
        Protected Overridable Function OnTabChanging(oldItem As BaseItem, newItem As BaseItem) As Boolean
            Return False
        End Function
        Protected MustOverride Sub OnTabChanged(oldItem As BaseItem, newItem As BaseItem)
        Protected Overridable Sub OnStripMouseClick(e As MouseEventArgs)
        End Sub

        Private Sub SelectItem(item As BaseItem, raise As Boolean)
            If item Is _selected OrElse item Is Nothing OrElse Not IsTab(item) Then Return
            Dim old = _selected
            If raise AndAlso OnTabChanging(old, item) Then Return
            _selected = item
            _pendingIndex = -1
            UpdateViews()
            If raise Then OnTabChanged(old, item)
        End Sub

        Private Sub TabsChanged()
            ItemViews.Fill(Strip.Items, _tabs)
            For Each it In _tabs
                If IsTab(it) AndAlso it.View IsNot Nothing Then
                    RemoveHandler it.View.Click, AddressOf TabViewClick
                    AddHandler it.View.Click, AddressOf TabViewClick
                End If
            Next
            If Not _initializing Then ApplyPending()
            UpdateViews()
        End Sub

        Private Sub TabViewClick(sender As Object, e As EventArgs)
            Dim item = _tabs.FirstOrDefault(Function(t) t.HasView AndAlso t.View Is sender)
            If item IsNot Nothing Then SelectItem(item, True)
        End Sub

        Private Sub ApplyPending()
            If _selected IsNot Nothing Then Return
            Dim item As BaseItem = Nothing
            If _pendingIndex >= 0 AndAlso _pendingIndex < _tabs.Count AndAlso IsTab(_tabs(_pendingIndex)) Then item = _tabs(_pendingIndex)
            If item Is Nothing Then item = _tabs.FirstOrDefault(Function(t) IsTab(t) AndAlso t.Visible)
            If item IsNot Nothing Then SelectItem(item, False)
        End Sub

        ''' <summary>Marks the selected tab and shows only its panel.</summary>
        Private Sub UpdateViews()
            If _initializing Then Return
            For Each it In _tabs
                If Not IsTab(it) Then Continue For
                Dim isSel = it Is _selected
                If it.HasView Then
                    Dim b = DirectCast(it.View, ToolStripButton)
                    b.Checked = isSel
                    b.Font = If(isSel, SelectedTabFont, TabFont)
                End If
                Dim panel = AttachedControlOf(it)
                If panel IsNot Nothing Then
                    panel.Visible = isSel
                    If isSel Then panel.BringToFront()
                End If
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' The strip is docked first (it sits last in the collection), the Fill panels take the rest.
            If e.Control IsNot Strip Then Strip.SendToBack()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            TabsChanged()
        End Sub
    End Class

    ''' <summary>The tab control with SuperTabItems; buttons, combos and switches may sit among the tabs.</summary>
    Public Class SuperTabControl
        Inherits TabStripHost

        Private _alignment As eTabStripAlignment
        Private _stripColor As Rendering.SuperTabColorTable

        Public Event SelectedTabChanged As EventHandler(Of SuperTabStripSelectedTabChangedEventArgs)
        Public Event TabStripMouseClick As MouseEventHandler

        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public Property ReorderTabsEnabled As Boolean
        Public Property TabLayoutType As eSuperTabLayoutType
        ''' <summary>
        ''' ReorderTabsEnabled, TabLayoutType and TabStyle are only stored for SuperTabControl, so
        ''' its tabs always look and lay out as plain tool-strip buttons, unlike DotNetBar, where
        ''' these settings change how the tabs are drawn, arranged and dragged.
        ''' </summary>
        Public Property TabStyle As eSuperTabStyle

        Public Property SelectedTab As SuperTabItem
            Get
                Return TryCast(SelectedItem, SuperTabItem)
            End Get
            Set(value As SuperTabItem)
                SetSelectedItem(value)
            End Set
        End Property

        ''' <summary>Left puts the tabs in a column on the left.</summary>
        Public Property TabAlignment As eTabStripAlignment
            Get
                Return _alignment
            End Get
            Set(value As eTabStripAlignment)
                _alignment = value
                ' Only Left is handled: every other alignment, Right and Bottom included, puts the
                ' strip across the top, whereas DotNetBar docks the tabs on the side that is
                ' named.
                Strip.Dock = If(value = eTabStripAlignment.Left, DockStyle.Left, DockStyle.Top)
                Strip.LayoutStyle = If(value = eTabStripAlignment.Left, ToolStripLayoutStyle.VerticalStackWithOverflow, ToolStripLayoutStyle.HorizontalStackWithOverflow)
            End Set
        End Property

        ''' <summary>The strip background takes the first colour of the table (unless transparent).</summary>
        Public Property TabStripColor As Rendering.SuperTabColorTable
            Get
                Return _stripColor
            End Get
            Set(value As Rendering.SuperTabColorTable)
                _stripColor = value
                Dim colors = value?.Background?.Colors
                ' The strip gets one flat colour: later colours in the table and the gradient
                ' settings are ignored, whereas DotNetBar paints the strip background as a
                ' gradient.
                If colors IsNot Nothing AndAlso colors.Length > 0 AndAlso colors(0).A = 255 Then Strip.BackColor = colors(0)
            End Set
        End Property

        Protected Overrides Function IsTab(item As BaseItem) As Boolean
            Return TypeOf item Is SuperTabItem
        End Function

        Protected Overrides Function AttachedControlOf(item As BaseItem) As Control
            Return DirectCast(item, SuperTabItem).AttachedControl
        End Function

        Protected Overrides Sub OnTabChanged(oldItem As BaseItem, newItem As BaseItem)
            RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs(oldItem, newItem))
        End Sub

        Protected Overrides Sub OnStripMouseClick(e As MouseEventArgs)
            RaiseEvent TabStripMouseClick(Me, e)
        End Sub
    End Class

    ''' <summary>The close and menu boxes of a SuperTabControl's strip (kept, not shown).</summary>
    Public Class SuperTabControlBox
        Inherits BaseItem
        Public ReadOnly Property CloseBox As New BaseItem
        Public ReadOnly Property MenuBox As New BaseItem
    End Class

    ''' <summary>A tab of a SuperTabControl; shows AttachedControl when selected.</summary>
    Public Class SuperTabItem
        Inherits BaseItem

        Public Property AttachedControl As Control

        Protected Overrides Function CreateView() As ToolStripItem
            Return New ToolStripButton
        End Function
    End Class

    ''' <summary>The panel of a SuperTabItem.</summary>
    Public Class SuperTabControlPanel
        Inherits Panel
        Public Property TabItem As SuperTabItem
    End Class

    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldValue As BaseItem, newValue As BaseItem)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property OldValue As BaseItem
        Public ReadOnly Property NewValue As BaseItem
    End Class

    ''' <summary>The tab control with TabItems; a change may be cancelled in SelectedTabChanging.</summary>
    Public Class TabControl
        Inherits TabStripHost

        Private _layout As eTabLayoutType

        Public Event SelectedTabChanging As EventHandler(Of TabStripTabChangingEventArgs)
        Public Event SelectedTabChanged As EventHandler(Of TabStripTabChangedEventArgs)

        ''' <summary>
        ''' Style is only stored, so the tabs keep the system tool-strip look whatever style is
        ''' chosen, unlike DotNetBar, where it sets how the tab strip is drawn.
        ''' </summary>
        Public Property Style As eTabStripStyle

        Public Property SelectedTab As TabItem
            Get
                Return TryCast(SelectedItem, TabItem)
            End Get
            Set(value As TabItem)
                SetSelectedItem(value)
            End Set
        End Property

        ''' <summary>Multiline wraps the tabs onto more rows.</summary>
        Public Property TabLayoutType As eTabLayoutType
            Get
                Return _layout
            End Get
            Set(value As eTabLayoutType)
                _layout = value
                Strip.LayoutStyle = If(value = eTabLayoutType.Multiline, ToolStripLayoutStyle.Flow, ToolStripLayoutStyle.HorizontalStackWithOverflow)
            End Set
        End Property

        Protected Overrides Function IsTab(item As BaseItem) As Boolean
            Return TypeOf item Is TabItem
        End Function

        Protected Overrides Function AttachedControlOf(item As BaseItem) As Control
            Return DirectCast(item, TabItem).AttachedControl
        End Function

        Protected Overrides Function OnTabChanging(oldItem As BaseItem, newItem As BaseItem) As Boolean
            Dim e As New TabStripTabChangingEventArgs(TryCast(oldItem, TabItem), TryCast(newItem, TabItem))
            RaiseEvent SelectedTabChanging(Me, e)
            Return e.Cancel
        End Function

        Protected Overrides Sub OnTabChanged(oldItem As BaseItem, newItem As BaseItem)
            RaiseEvent SelectedTabChanged(Me, New TabStripTabChangedEventArgs(TryCast(oldItem, TabItem), TryCast(newItem, TabItem)))
        End Sub
    End Class

    ''' <summary>A tab of a TabControl; shows AttachedControl when selected.</summary>
    Public Class TabItem
        Inherits BaseItem

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property AttachedControl As Control

        Protected Overrides Function CreateView() As ToolStripItem
            Return New ToolStripButton
        End Function
    End Class

    ''' <summary>The panel of a TabItem, drawn with its Style.</summary>
    Public Class TabControlPanel
        Inherits Panel

        Public Sub New()
            ResizeRedraw = True
        End Sub

        Public Property TabItem As TabItem
        Public Property Style As New ItemStyle
        Public Property DisabledBackColor As Color

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            StylePainter.Paint(e.Graphics, Me, Style, Nothing)
        End Sub
    End Class

    Public Class TabStripTabChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldTab As TabItem, newTab As TabItem)
            Me.OldTab = oldTab
            Me.NewTab = newTab
        End Sub

        Public ReadOnly Property OldTab As TabItem
        Public ReadOnly Property NewTab As TabItem
    End Class

    Public Class TabStripTabChangingEventArgs
        Inherits EventArgs

        Public Sub New(oldTab As TabItem, newTab As TabItem)
            Me.OldTab = oldTab
            Me.NewTab = newTab
        End Sub

        Public ReadOnly Property OldTab As TabItem
        Public ReadOnly Property NewTab As TabItem
        Public Property Cancel As Boolean
    End Class
End Namespace
