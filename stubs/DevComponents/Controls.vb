' Stand-in for the DevComponents control suite (DotNetBar: third-party, not served by any registry): the form, button,
' label, panels, splitter and editors, built on the WinForms controls they extend (OfficeForm is a Form, ButtonX a
' Button, TextBoxX a TextBox, ...). Style and colour settings with no WinForms match are kept and otherwise ignored;
' PanelEx draws its style colours and caption.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace DevComponents.DotNetBar
    ''' <summary>Draws an ItemStyle: background colour or gradient, border, caption.</summary>
    Friend Module StylePainter
        Function SchemeColor(c As ColorEx, fallback As Color) As Color
            If Not c.Color.IsEmpty Then Return c.Color
            Select Case c.ColorSchemePart
                ' Colour scheme parts map to fixed blue tones in this stub, whatever style is set,
                ' while the suite takes them from its active colour scheme.
                Case eColorSchemePart.PanelBackground : Return Color.FromArgb(227, 239, 255)
                Case eColorSchemePart.PanelBackground2 : Return Color.FromArgb(175, 210, 255)
                Case eColorSchemePart.PanelBorder : Return Color.FromArgb(101, 147, 207)
                Case eColorSchemePart.PanelText : Return Color.FromArgb(21, 66, 139)
            End Select
            Return fallback
        End Function

        Sub Paint(g As Graphics, c As Control, st As ItemStyle, text As String)
            Dim r = c.ClientRectangle
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim c1 = SchemeColor(st.BackColor1, c.BackColor)
            Dim c2 = SchemeColor(st.BackColor2, Color.Empty)
            If c2.IsEmpty OrElse c2 = c1 Then
                Using b As New SolidBrush(c1)
                    g.FillRectangle(b, r)
                End Using
            Else
                Using b As New LinearGradientBrush(r, c1, c2, st.GradientAngle)
                    g.FillRectangle(b, r)
                End Using
            End If
            If st.Border = eBorderType.SingleLine Then
                Using p As New Pen(SchemeColor(st.BorderColor, Color.Gray), Math.Max(1, st.BorderWidth))
                    If (st.BorderSide And eBorderSide.Left) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom - 1)
                    If (st.BorderSide And eBorderSide.Right) <> 0 Then g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                    If (st.BorderSide And eBorderSide.Top) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top)
                    If (st.BorderSide And eBorderSide.Bottom) <> 0 Then g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
                End Using
            End If
            If Not String.IsNullOrEmpty(text) Then
                Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak
                If st.Alignment = StringAlignment.Center Then flags = flags Or TextFormatFlags.HorizontalCenter
                If st.Alignment = StringAlignment.Far Then flags = flags Or TextFormatFlags.Right
                TextRenderer.DrawText(g, text, If(st.Font, c.Font), r, SchemeColor(st.ForeColor, c.ForeColor), flags)
            End If
        End Sub
    End Module

    ''' <summary>The suite's form: a Form.</summary>
    Public Class OfficeForm
        Inherits Form
        Public Property EnableGlass As Boolean = True
    End Class

    ''' <summary>A push button; with SubItems it drops down a menu (from the arrow part, or the whole button when AutoExpandOnClick).</summary>
    Public Class ButtonX
        Inherits Button

        Private Const ArrowWidth As Integer = 14
        Private ReadOnly _subItems As SubItemsCollection

        Public Sub New()
            _subItems = New SubItemsCollection(AddressOf Invalidate)
        End Sub

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return _subItems
            End Get
        End Property

        Public Property AutoExpandOnClick As Boolean
        Public Property ColorTable As eButtonColor
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' Symbol, SymbolColor and SymbolSize are only stored here, so no symbol glyph is drawn on
        ''' the button as in the suite.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                If Not value.IsEmpty Then ForeColor = value
            End Set
        End Property

        ''' <summary>A press on the arrow (or anywhere, with AutoExpandOnClick) opens the menu instead of clicking.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso _subItems.Count > 0 AndAlso (AutoExpandOnClick OrElse e.X >= Width - ArrowWidth) Then
                Capture = False
                ItemViews.ShowMenu(_subItems, Me, New Point(0, Height))
                Return
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If _subItems.Count > 0 AndAlso AutoExpandOnClick Then
                ItemViews.ShowMenu(_subItems, Me, New Point(0, Height))
                Return
            End If
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _subItems.Count = 0 Then Return
            Dim x = Width - ArrowWidth + 3, y = Height \ 2 - 2
            Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                e.Graphics.FillPolygon(b, {New Point(x, y), New Point(x + 7, y), New Point(x + 3, y + 4)})
            End Using
        End Sub
    End Class

    ''' <summary>A button that picks a colour (colour dialog); SelectedColorChanged follows a change.</summary>
    Public Class ColorPickerButton
        Inherits ButtonX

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
            ' A click opens the standard Windows colour dialog, while the suite's button drops
            ' down its own colour palette.
            Using dlg As New ColorDialog With {.Color = _color}
                If dlg.ShowDialog(Me) = DialogResult.OK Then SelectedColor = dlg.Color
            End Using
        End Sub
    End Class

    ''' <summary>A label; text is left-aligned and vertically centred as in the suite.</summary>
    Public Class LabelX
        Inherits Label

        Private _lineAlignment As StringAlignment = StringAlignment.Center

        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
        End Sub

        Public Property BackgroundStyle As New ElementStyle
        Public Property ImagePosition As eImagePosition
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public Property WordWrap As Boolean

        Public Property FontBold As Boolean
            Get
                Return Font.Bold
            End Get
            Set(value As Boolean)
                Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
            End Set
        End Property

        Public Property TextLineAlignment As StringAlignment
            Get
                Return _lineAlignment
            End Get
            Set(value As StringAlignment)
                _lineAlignment = value
                TextAlign = If(value = StringAlignment.Near, ContentAlignment.TopLeft,
                            If(value = StringAlignment.Far, ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft))
            End Set
        End Property
    End Class

    ''' <summary>A panel drawn with its Style (colours, border) and its Text as caption.</summary>
    Public Class PanelEx
        Inherits Panel

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property Style As New ItemStyle
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            StylePainter.Paint(e.Graphics, Me, Style, Text)
        End Sub
    End Class

    ''' <summary>A splitter (the suite's expand/collapse colours are kept).</summary>
    Public Class ExpandableSplitter
        Inherits Splitter

        ''' <summary>
        ''' This is a plain WinForms Splitter. Style and all these colours are stored but never
        ''' drawn, and it has no expand/collapse button as the suite's splitter has.
        ''' </summary>
        Public Property Style As eSplitterStyle
        Public Property BackColor2 As Color
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property ExpandFillColor As Color
        Public Property ExpandFillColorSchemePart As eColorSchemePart
        Public Property ExpandLineColor As Color
        Public Property ExpandLineColorSchemePart As eColorSchemePart
        Public Property GripDarkColor As Color
        Public Property GripDarkColorSchemePart As eColorSchemePart
        Public Property GripLightColor As Color
        Public Property GripLightColorSchemePart As eColorSchemePart
        Public Property HotBackColor As Color
        Public Property HotBackColorSchemePart As eColorSchemePart
        Public Property HotBackColor2 As Color
        Public Property HotBackColor2SchemePart As eColorSchemePart
        Public Property HotExpandFillColor As Color
        Public Property HotExpandFillColorSchemePart As eColorSchemePart
        Public Property HotExpandLineColor As Color
        Public Property HotExpandLineColorSchemePart As eColorSchemePart
        Public Property HotGripDarkColor As Color
        Public Property HotGripDarkColorSchemePart As eColorSchemePart
        Public Property HotGripLightColor As Color
        Public Property HotGripLightColorSchemePart As eColorSchemePart
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    ''' <summary>A text box; Enter in a single-line box does not beep when PreventEnterBeep.</summary>
    Public Class TextBoxX
        Inherits TextBox

        Public Property Border As New ElementStyle
        Public Property PreventEnterBeep As Boolean

        ''' <summary>An own context menu takes the place of the default edit menu.</summary>
        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            If ContextMenuStrip IsNot Nothing Then ContextMenu = Nothing
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If PreventEnterBeep AndAlso Not Multiline AndAlso e.KeyChar = ChrW(13) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>A check box.</summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Public Property BackgroundStyle As New ElementStyle
        Public Property CheckBoxImageChecked As Image
        Public Property CheckBoxImageUnChecked As Image
        Public Property Style As eDotNetBarStyle

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                If Not value.IsEmpty Then ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>A combo box; owner-drawn lists draw each item's text (ComboItem shows its Text).</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor,
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>A rich text box.</summary>
    Public Class RichTextBoxEx
        Inherits RichTextBox
        Public Property BackgroundStyle As New ElementStyle
    End Class

    ''' <summary>A masked text box.</summary>
    Public Class MaskedTextBoxAdv
        Inherits MaskedTextBox
        Public Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>A panel grouping controls (its style is kept).</summary>
    Public Class GroupPanel
        Inherits Panel
        ''' <summary>
        ''' The styles are only stored and nothing is drawn, so Text shows no caption bar, unlike
        ''' the suite's group panel, which draws its title.
        ''' </summary>
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public Property Style As New ElementStyle
        Public Property StyleMouseDown As New ElementStyle
        Public Property StyleMouseOver As New ElementStyle
    End Class

    ''' <summary>A panel that opens over its container at OpenBounds (IsOpen) and hides when closed.</summary>
    Public Class SlidePanel
        Inherits Panel

        Private _isOpen As Boolean = True

        Public Property OpenBounds As Rectangle
        Public Property SlideOutButtonVisible As Boolean = True
        Public Property SlideSide As eSlideSide
        Public Property UsesBlockingAnimation As Boolean

        Public Property IsOpen As Boolean
            Get
                Return _isOpen
            End Get
            Set(value As Boolean)
                ' Opening and closing happen at once through Bounds and Visible, with no slide
                ' animation. SlideSide and UsesBlockingAnimation therefore change nothing here,
                ' while the suite slides the panel in and out.
                _isOpen = value
                If value Then
                    If Not OpenBounds.IsEmpty Then Bounds = OpenBounds
                    Visible = True
                    BringToFront()
                Else
                    Visible = False
                End If
            End Set
        End Property
    End Class

    ''' <summary>Shows its Content in a small borderless window under TargetControl when that is clicked.</summary>
    Public Class Flyout
        Inherits Component

        Private _content As Control
        Private _target As Control
        Private _form As Form

        Public Property DisplayMode As eFlyoutDisplayMode
        Public Property PointerSide As ePointerSide
        Public Property BackColor As Color = SystemColors.Control

        Public Property Content As Control
            Get
                Return _content
            End Get
            Set(value As Control)
                _content = value
                If value IsNot Nothing Then value.Parent?.Controls.Remove(value)
            End Set
        End Property

        Public Property TargetControl As Control
            Get
                Return _target
            End Get
            Set(value As Control)
                If _target IsNot Nothing Then RemoveHandler _target.MouseClick, AddressOf TargetClick
                _target = value
                If value IsNot Nothing Then AddHandler value.MouseClick, AddressOf TargetClick
            End Set
        End Property

        Private Sub TargetClick(sender As Object, e As MouseEventArgs)
            ' Only the left-click display mode opens the flyout in this stub, and PointerSide is
            ' ignored because no pointer is drawn on the window.
            If DisplayMode = eFlyoutDisplayMode.LeftMouseButtonClick AndAlso e.Button = MouseButtons.Left Then ShowFlyout()
        End Sub

        Private Sub ShowFlyout()
            If _content Is Nothing OrElse _target Is Nothing OrElse (_form IsNot Nothing AndAlso _form.Visible) Then Return
            _form = New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False,
                                   .StartPosition = FormStartPosition.Manual, .BackColor = BackColor,
                                   .Padding = New Padding(4), .ClientSize = _content.Size + New Size(8, 8),
                                   .Location = _target.PointToScreen(New Point(0, _target.Height))}
            _content.Location = New Point(4, 4)
            _form.Controls.Add(_content)
            _content.Visible = True
            AddHandler _form.Deactivate, Sub() CloseFlyout()
            _form.Show(_target.FindForm())
        End Sub

        Private Sub CloseFlyout()
            If _form Is Nothing Then Return
            Dim f = _form
            _form = Nothing
            f.Controls.Remove(_content)
            f.Close()
        End Sub
    End Class
End Namespace
