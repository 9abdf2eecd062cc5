' Stand-in for the FarPoint Spread for Windows Forms styles, skins and renderers (FarPoint.Win, FarPoint.Win.Spread,
' .Model and the namespaces the module only imports), a third-party grid library that no package registry serves.
' The designers set these; colours with no WinForms match are stored and otherwise ignored.

Namespace FarPoint.Win

    Public Enum VisualStyles
        Auto
        [On]
        Off
    End Enum

    Public Enum HorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Enum VerticalAlignment
        Top
        Center
        Bottom
    End Enum

End Namespace

Namespace FarPoint.Win.Spread

    Public Enum ScrollBarPolicy
        AsNeeded
        Never
        Always
    End Enum

    Public Enum TabStripPolicy
        AsNeeded
        Never
        Always
    End Enum

    ''' <summary>A style of cells; a sheet's DefaultStyle gives the look of cells that set none.</summary>
    Public Class NamedStyle
        Inherits StyleItem
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Property Name As String
        Public Property Parent As String
        Public Property Renderer As Object
    End Class

    Public Class NamedStyleCollection
        Inherits System.Collections.ObjectModel.Collection(Of NamedStyle)
        Public Sub AddRange(styles As NamedStyle())
            For Each s In styles : Add(s) : Next
        End Sub
    End Class

    ''' <summary>
    ''' This skin carries only a name, unlike FarPoint's SheetSkin, which also holds the sheet
    ''' colours and fonts that it applies to a sheet. A skin set from here therefore changes how
    ''' nothing looks.
    ''' </summary>
    Public Class SheetSkin
        Public Property Name As String
    End Class

    Public NotInheritable Class DefaultSkins
        ''' <summary>
        ''' Only Default exists here, while FarPoint's DefaultSkins also offers its other built-in
        ''' sheet skins. This Default has a name and no colours.
        ''' </summary>
        Public Shared ReadOnly Property [Default] As New SheetSkin With {.Name = "Default"}
    End Class

    Public Class SpreadSkin
        Public Property Name As String
        Public Property ColumnFooterDefaultStyle As NamedStyle
        Public Property ColumnHeaderDefaultStyle As NamedStyle
        Public Property CornerDefaultStyle As NamedStyle
        Public Property DefaultStyle As NamedStyle
        Public Property FilterBarDefaultStyle As NamedStyle
        Public Property FilterBarHeaderDefaultStyle As NamedStyle
        Public Property RowHeaderDefaultStyle As NamedStyle
        Public Property FocusRenderer As Object
        Public Property InterfaceRenderer As EnhancedInterfaceRenderer
        Public Property ScrollBarRenderer As EnhancedScrollBarRenderer
        Public Property SelectionRenderer As Object
        Public Property StatusBarSkin As StatusBarSkin
    End Class

    Public Class StatusBarSkin
        Public Property Name As String
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property ZoomButtonHoverColor As Color
        Public Property ZoomSliderColor As Color
        Public Property ZoomSliderHoverColor As Color
        Public Property ZoomSliderTrackColor As Color
    End Class

    Public Class EnhancedFocusIndicatorRenderer
        Public Sub New(thickness As Integer)
            Me.Thickness = thickness
        End Sub
        Public ReadOnly Property Thickness As Integer
    End Class

    Public Class GradientSelectionRenderer
        Public Sub New(color1 As Color, color2 As Color, mode As Drawing2D.LinearGradientMode, alpha As Integer)
            Me.Color1 = color1 : Me.Color2 = color2 : Me.Mode = mode : Me.Alpha = alpha
        End Sub
        Public ReadOnly Property Color1 As Color
        Public ReadOnly Property Color2 As Color
        Public ReadOnly Property Mode As Drawing2D.LinearGradientMode
        Public ReadOnly Property Alpha As Integer
    End Class

    Public Class FpScrollBarButtonCollection
        Public Sub New(buttons As String)
            Me.Buttons = buttons
        End Sub
        Public ReadOnly Property Buttons As String
    End Class

    Public Class EnhancedScrollBarRenderer
        Public Property ArrowColor As Color
        Public Property ArrowHoveredColor As Color
        Public Property ArrowSelectedColor As Color
        Public Property ButtonBackgroundColor As Color
        Public Property ButtonBorderColor As Color
        Public Property ButtonHoveredBackgroundColor As Color
        Public Property ButtonHoveredBorderColor As Color
        Public Property ButtonSelectedBackgroundColor As Color
        Public Property ButtonSelectedBorderColor As Color
        Public Property TrackBarBackgroundColor As Color
        Public Property TrackBarSelectedBackgroundColor As Color
    End Class

    Public Class EnhancedInterfaceRenderer
        Public Property ArrowColorEnabled As Color
        Public Property GrayAreaColor As Color
        Public Property RangeGroupBackgroundColor As Color
        Public Property RangeGroupButtonBorderColor As Color
        Public Property ScrollBoxBackgroundColor As Color
        Public Property SheetTabBorderColor As Color
        Public Property SheetTabLowerActiveColor As Color
        Public Property SheetTabLowerNormalColor As Color
        Public Property SheetTabUpperActiveColor As Color
        Public Property SheetTabUpperNormalColor As Color
        Public Property SplitBarBackgroundColor As Color
        Public Property SplitBarDarkColor As Color
        Public Property SplitBoxBackgroundColor As Color
        Public Property SplitBoxBorderColor As Color
        Public Property TabStripBackgroundColor As Color
        Public Property TabStripButtonBorderColor As Color
        Public Property TabStripButtonFlatStyle As FlatStyle
        Public Property TabStripButtonLowerActiveColor As Color
        Public Property TabStripButtonLowerNormalColor As Color
        Public Property TabStripButtonLowerPressedColor As Color
        Public Property TabStripButtonUpperActiveColor As Color
        Public Property TabStripButtonUpperNormalColor As Color
        Public Property TabStripButtonUpperPressedColor As Color
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum

End Namespace

' Namespaces the module's files import and use nothing from.
Namespace FarPoint.Win.Spread.DrawingSpace
    Friend Module DrawingSpaceNamespace
    End Module
End Namespace

Namespace FarPoint.Win.Spread.UnitTypes
    Friend Module UnitTypesNamespace
    End Module
End Namespace

Namespace FarPoint.Win.Spread.ColumnHeaderRenderer
    Friend Module ColumnHeaderRendererNamespace
    End Module
End Namespace

Namespace FarPoint.CalcEngine
    Friend Module CalcEngineNamespace
    End Module
End Namespace
