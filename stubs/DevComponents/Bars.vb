' Stand-in for the DevComponents control suite (DotNetBar: third-party, not served by any registry): ItemPanel, Bar
' and ContextMenuBar. Each is a panel holding a WinForms tool strip that shows its Items (ButtonItems as clickable
' buttons with drop-downs); ContextMenuBar is hidden and gives controls a context menu built from an item's SubItems.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    ''' <summary>Common part of the item-holding controls: a tool strip that shows Items.</summary>
    Public MustInherit Class ItemStripControl
        Inherits Panel
        Implements ISupportInitialize

        Protected ReadOnly Strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden,
                                                       .RenderMode = ToolStripRenderMode.System}
        Private ReadOnly _items As SubItemsCollection

        Protected Sub New()
            _items = New SubItemsCollection(AddressOf RebuildStrip)
            Me.Controls.Add(Strip)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Property LicenseKey As String
        Public Property Style As eDotNetBarStyle

        Public Overrides Property Font As Font
            Get
                Return MyBase.Font
            End Get
            Set(value As Font)
                MyBase.Font = value
                Strip.Font = value
            End Set
        End Property

        Private Sub RebuildStrip()
            ' Layout waits for the refill: a layout inside Items.Clear would leave a hosted control (btn_Setting) out of the strip.
            Strip.SuspendLayout()
            ItemViews.Fill(Strip.Items, _items)
            Strip.ResumeLayout()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RebuildStrip()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RebuildStrip()
        End Sub
    End Class

    ''' <summary>A panel of items (the EMR screen's top button row).</summary>
    Public Class ItemPanel
        Inherits ItemStripControl

        Private _bg As New ElementStyle

        Public Property BackgroundStyle As ElementStyle
            Get
                Return _bg
            End Get
            Set(value As ElementStyle)
                _bg = value
            End Set
        End Property

        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean
        Public Property HorizontalItemAlignment As eHorizontalItemsAlignment

        Protected Overrides Sub OnCreateControl()
            If Not _bg.BackColor.IsEmpty Then Strip.BackColor = _bg.BackColor
            MyBase.OnCreateControl()
        End Sub
    End Class

    ''' <summary>A tool bar of items.</summary>
    Public Class Bar
        Inherits ItemStripControl

        Public Property AntiAlias As Boolean
        Public Property DockSide As eDockSide
        Public Property IsMaximized As Boolean
        Public Property Stretch As Boolean
    End Class

    ''' <summary>Holds pop-up menus; not shown itself. SetContextMenuEx gives a control the SubItems of an item as its context menu.</summary>
    Public Class ContextMenuBar
        Inherits ItemStripControl

        Public Sub New()
            Visible = False
        End Sub

        Public Property AntiAlias As Boolean
        Public Property DockSide As eDockSide
        Public Property IsMaximized As Boolean
        Public Property Stretch As Boolean

        Public Sub SetContextMenuEx(control As Control, item As BaseItem)
            If item Is Nothing Then
                control.ContextMenuStrip = Nothing
                Return
            End If
            Dim menu As New ContextMenuStrip
            AddHandler menu.Opening, Sub(s, e)
                                         ItemViews.Fill(menu.Items, item.SubItems)
                                         ' Mono leaves a hosted control (a combo) out of a menu that is filled again: it is put back.
                                         For Each h In menu.Items.OfType(Of ToolStripControlHost)().Where(Function(x) x.Control.Parent Is Nothing)
                                             menu.Controls.Add(h.Control)
                                         Next
                                         e.Cancel = menu.Items.Count = 0
                                     End Sub
            control.ContextMenuStrip = menu
        End Sub
    End Class
End Namespace
