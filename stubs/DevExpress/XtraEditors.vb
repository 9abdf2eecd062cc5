' Stand-in for the DevExpress WinForms editors (DevExpress.XtraEditors, DevExpress.Utils, DevExpress.Data.Mask),
' a third-party control suite that no package registry serves. Each editor is the matching WinForms control;
' its Properties/Appearance/ImageOptions sub-objects pass caption, items, font, image and mask on to it.
' Colours and border settings with no WinForms match are stored and otherwise ignored.
Imports System.ComponentModel

Namespace DevExpress.XtraEditors

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Class XtraUserControl
        Inherits UserControl
        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
        End Sub
        Public ReadOnly Property Appearance As Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New Global.DevExpress.LookAndFeel.UserLookAndFeel()
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private _border As Global.DevExpress.XtraEditors.Controls.BorderStyles
        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Shadows Property BorderStyle As Global.DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return _border
            End Get
            Set(value As Global.DevExpress.XtraEditors.Controls.BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = Global.DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public Sub New()
            ' The caption appearance has no owner control, so a font or colour set here is stored
            ' but never shown, unlike DevExpress, where AppearanceCaption styles the group's
            ' caption.
            AppearanceCaption = New Utils.AppearanceObject(Nothing)
        End Sub
        Public ReadOnly Property AppearanceCaption As Utils.AppearanceObject
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public Sub New()
            Appearance = New Utils.AppearanceObject(Me)
            ImageOptions = New Utils.ImageOptions(Me)
        End Sub
        Public Shadows ReadOnly Property Appearance As Utils.AppearanceObject
        Public ReadOnly Property ImageOptions As Utils.ImageOptions
    End Class

    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
            Appearance = New Utils.AppearanceObject(Me)
            ImageOptions = New Utils.ImageOptions(Me)
        End Sub
        Public ReadOnly Property Appearance As Utils.AppearanceObject
        Public ReadOnly Property ImageOptions As Utils.ImageOptions
        Public Property ImageAlignToText As ImageAlignToText
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Public Sub New()
            Properties = New Repository.RepositoryItemCheckEdit(Me)
        End Sub
        Public ReadOnly Property Properties As Repository.RepositoryItemCheckEdit
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Public Sub New()
            Properties = New Repository.RepositoryItemComboBox(Me)
        End Sub
        Public ReadOnly Property Properties As Repository.RepositoryItemComboBox
    End Class

    ''' <summary>A text editor; a mask given through Properties.MaskSettings is applied as the MaskedTextBox mask.</summary>
    Public Class TextEdit
        Inherits MaskedTextBox
        Public Sub New()
            Properties = New Repository.RepositoryItemTextEdit(Me)
        End Sub
        Public ReadOnly Property Properties As Repository.RepositoryItemTextEdit
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Implements ISupportInitialize
        Protected ReadOnly Owner As Control
        Friend Sub New(owner As Control)
            Me.Owner = owner
            Appearance = New Utils.AppearanceObject(owner)
            ' The disabled and focused appearances have no owner, so their font and colours are
            ' stored but never applied, whereas DevExpress switches to them when the editor is
            ' disabled or focused.
            AppearanceDisabled = New Utils.AppearanceObject(Nothing)
            AppearanceFocused = New Utils.AppearanceObject(Nothing)
        End Sub
        Public ReadOnly Property Appearance As Utils.AppearanceObject
        Public ReadOnly Property AppearanceDisabled As Utils.AppearanceObject
        Public ReadOnly Property AppearanceFocused As Utils.AppearanceObject
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As Global.DevExpress.XtraEditors.Controls.BorderStyles
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Friend Sub New(owner As CheckBox)
            MyBase.New(owner)
        End Sub
        Public Property Caption As String
            Get
                Return Owner.Text
            End Get
            Set(value As String)
                Owner.Text = value
            End Set
        End Property
        Public Property AutoWidth As Boolean
            Get
                Return Owner.AutoSize
            End Get
            Set(value As Boolean)
                Owner.AutoSize = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Friend Sub New(owner As ComboBox)
            MyBase.New(owner)
        End Sub
        ''' <summary>The combo's list.</summary>
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return CType(Owner, ComboBox).Items
            End Get
        End Property
        ''' <summary>
        ''' Buttons are only collected: the combo shows just its own drop-down arrow, unlike
        ''' DevExpress, which draws each EditorButton, ellipsis or close button for example, inside
        ''' the editor.
        ''' </summary>
        Public ReadOnly Property Buttons As New Global.DevExpress.XtraEditors.Controls.EditorButtonCollection()
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Friend Sub New(owner As MaskedTextBox)
            MyBase.New(owner)
            MaskSettings = New Utils.MaskSettings(owner)
        End Sub
        Public ReadOnly Property MaskSettings As Utils.MaskSettings
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Combo
        Close
        OK
        Plus
        Minus
        Delete
        Search
        Clear
    End Enum

    Public Class EditorButton
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons : Add(b) : Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Filtering.Templates
    ' Imported by the module's files; nothing of it is used.
    Friend Module TemplatesNamespace
    End Module
End Namespace

Namespace DevExpress.Utils

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    ''' <summary>Font and colours of an editor; the font and fore colour go to the control.</summary>
    Public Class AppearanceObject
        Private ReadOnly owner As Control
        Private _font As Font, _fore, _back As Color
        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub
        Public ReadOnly Property Options As New AppearanceOptions()
        Public Property BorderColor As Color
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value
                If owner IsNot Nothing AndAlso Not value.IsEmpty Then owner.BackColor = value
            End Set
        End Property
        Public Property Font As Font
            Get
                Return If(_font, If(owner IsNot Nothing, owner.Font, Control.DefaultFont))
            End Get
            Set(value As Font)
                ' Setting the font here leaves Options.UseFont as it was, unlike DevExpress, where
                ' assigning Appearance.Font also turns UseFont on.
                _font = value
                If owner IsNot Nothing AndAlso value IsNot Nothing Then owner.Font = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value
                If owner IsNot Nothing AndAlso Not value.IsEmpty Then owner.ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>The image of a button or label; a button shows it left of its text.</summary>
    Public Class ImageOptions
        Private ReadOnly owner As Control
        Private _image As Image
        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub
        Public Property SvgImage As Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Dim b = TryCast(owner, ButtonBase)
                If b IsNot Nothing Then
                    b.Image = value
                    b.ImageAlign = ContentAlignment.MiddleLeft
                    b.TextImageRelation = TextImageRelation.ImageBeforeText
                End If
            End Set
        End Property
    End Class

    ''' <summary>Mask settings of a text editor: "mask" becomes the MaskedTextBox mask.</summary>
    Public Class MaskSettings
        Private ReadOnly owner As MaskedTextBox
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(owner As MaskedTextBox)
            Me.owner = owner
        End Sub
        Public Sub [Set](name As String, value As Object)
            values(name) = value
            ' The value is handed straight to MaskedTextBox.Mask, so it is read with WinForms mask
            ' characters; DevExpress masks can also be numeric, date-time or regular-expression
            ' masks chosen by the mask type, and the other stored keys have no effect here.
            If String.Equals(name, "mask", StringComparison.OrdinalIgnoreCase) Then owner.Mask = CStr(value)
        End Sub
        Public Function [Get](name As String) As Object
            Dim v As Object = Nothing
            values.TryGetValue(name, v)
            Return v
        End Function
    End Class

End Namespace

Namespace DevExpress.LookAndFeel
    ''' <summary>Skin settings (stored; the controls keep the WinForms look).</summary>
    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class
End Namespace

Namespace DevExpress.Utils.Svg
    Public Class SvgImage
    End Class
End Namespace

Namespace DevExpress.Utils.Layout

    Public Enum StackPanelLayoutDirection
        LeftToRight
        TopDown
        RightToLeft
        BottomUp
    End Enum

    ''' <summary>Lays its children out in one line, across or down; scrolls to what lies past its edge.</summary>
    Public Class StackPanel
        Inherits FlowLayoutPanel
        Implements ISupportInitialize
        Private _direction As StackPanelLayoutDirection
        Public Sub New()
            WrapContents = False
            AutoScroll = True
        End Sub
        Public Property LayoutDirection As StackPanelLayoutDirection
            Get
                Return _direction
            End Get
            Set(value As StackPanelLayoutDirection)
                _direction = value
                FlowDirection = CType(value, FlowDirection)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Data.Mask
    Public Class SimpleMaskManager
    End Class
End Namespace
